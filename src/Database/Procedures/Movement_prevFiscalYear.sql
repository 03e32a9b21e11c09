-- Movement_prevFiscalYear (@CompanyID, @FiscalYear; OUTPUT @CompanyIDRtn): called by
-- clsExtended.retrievePreviousFinancialYear (clsExtended.vb), which every brought-forward query
-- uses to find the year before the working year. Returns in CompanyIDRtn the company's financial
-- year that comes last before @FiscalYear (years are numbers kept as text), or NULL when the
-- company has no earlier year; the caller turns NULL into an empty string.
SELECT (SELECT Y.FiscalYear FROM M_Year Y
        WHERE Y.CompanyID = @CompanyID AND CAST(Y.FiscalYear AS INTEGER) < CAST(@FiscalYear AS INTEGER)
        ORDER BY CAST(Y.FiscalYear AS INTEGER) DESC LIMIT 1) AS CompanyIDRtn;
