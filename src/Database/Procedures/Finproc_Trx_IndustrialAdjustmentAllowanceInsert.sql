-- Finproc_Trx_IndustrialAdjustmentAllowanceInsert: adds the figures of the industrial adjustment
-- allowance not recognised as deferred tax asset for a period (Trx_IndustrialAdjustmentAllowance):
-- historical adjustment, current year (the allowance of the period), amount forfeited, other
-- adjustment, utilised and the remarks (Description). Caller: clsIndustrialAdjustmentAllowance.vb
-- gf_SaveRecord, when the period has no row yet, with CompanyID, FiscalYear, FiscalMonth (a number)
-- and the figures as texts of numbers.
INSERT INTO Trx_IndustrialAdjustmentAllowance (CompanyID, FiscalYear, FiscalMonth, HistoricalAdjustment, CurrentYear,
    AmountForfeithed, OtherAdjustment, Utilised, Description)
VALUES (@CompanyID, @FiscalYear, @FiscalMonth,
    CAST(IFNULL(NULLIF(@HistoricalAdjustment, ''), 0) AS REAL), CAST(IFNULL(NULLIF(@CurrentYear, ''), 0) AS REAL),
    CAST(IFNULL(NULLIF(@AmountForfeithed, ''), 0) AS REAL), CAST(IFNULL(NULLIF(@OtherAdjustment, ''), 0) AS REAL),
    CAST(IFNULL(NULLIF(@Utilised, ''), 0) AS REAL), IFNULL(@Description, ''));
