-- Finproc_Trx_GroupReliefInsert (@CompanyID, @FiscalYear, @GroupReliefType, @GroupReliefCode,
-- @Description, @Amount, @AdjIncomeLosses; OUTPUT @ResultReturn): adds a group relief entry of a
-- year (Trx_GroupRelief): the company the relief is surrendered to or claimed from (Description),
-- SURRENDER or CLAIM (M_SystemParameter GROUPRELIEF) and the amount. Caller: clsGroupRelief.vb
-- gf_SaveRecord for a new entry, with @GroupReliefCode '' (the code is numbered here, after the
-- company's highest) and @AdjIncomeLosses the size of the adjusted income or loss of the year the
-- screen shows (Finproc_Trx_GroupRelief_Computation). The entries of a type of a year may not add
-- up to more than that: then nothing is saved and ResultReturn is '1' (the caller shows
-- ExitedAdjustedIncomeLosses), else '0'.
INSERT INTO Trx_GroupRelief (GroupReliefCode, CompanyID, FiscalYear, GroupReliefType, Description, Amount, AdjIncomeLosses)
SELECT IFNULL((SELECT MAX(G.GroupReliefCode) FROM Trx_GroupRelief G WHERE G.CompanyID = @CompanyID), 0) + 1,
       @CompanyID, @FiscalYear, @GroupReliefType, IFNULL(@Description, ''),
       CAST(IFNULL(NULLIF(@Amount, ''), 0) AS REAL), CAST(IFNULL(NULLIF(@AdjIncomeLosses, ''), 0) AS REAL)
WHERE IFNULL((SELECT SUM(G.Amount) FROM Trx_GroupRelief G
              WHERE G.CompanyID = @CompanyID AND G.FiscalYear = @FiscalYear AND G.GroupReliefType = @GroupReliefType), 0)
      + CAST(IFNULL(NULLIF(@Amount, ''), 0) AS REAL) <= CAST(IFNULL(NULLIF(@AdjIncomeLosses, ''), 0) AS REAL);

SELECT CASE WHEN changes() = 0 THEN '1' ELSE '0' END AS ResultReturn;
