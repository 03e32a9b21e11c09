-- Finproc_Trx_GroupReliefUpdate: replaces a group relief entry (Trx_GroupRelief), found by
-- CompanyID and GroupReliefCode, with the parameters of Finproc_Trx_GroupReliefInsert (the year
-- may change). Caller: clsGroupRelief.vb gf_SaveRecord for an entry opened from the grid. As on
-- insert, the entries of the type of the year with the new amount (the entry's old amount left
-- out) may not add up to more than @AdjIncomeLosses: then nothing is changed and ResultReturn is
-- '1', else '0'.
UPDATE Trx_GroupRelief SET
    FiscalYear = @FiscalYear, GroupReliefType = @GroupReliefType, Description = IFNULL(@Description, ''),
    Amount = CAST(IFNULL(NULLIF(@Amount, ''), 0) AS REAL),
    AdjIncomeLosses = CAST(IFNULL(NULLIF(@AdjIncomeLosses, ''), 0) AS REAL)
WHERE CompanyID = @CompanyID AND GroupReliefCode = CAST(@GroupReliefCode AS INTEGER)
  AND IFNULL((SELECT SUM(G.Amount) FROM Trx_GroupRelief G
              WHERE G.CompanyID = @CompanyID AND G.FiscalYear = @FiscalYear AND G.GroupReliefType = @GroupReliefType
                AND G.GroupReliefCode <> CAST(@GroupReliefCode AS INTEGER)), 0)
      + CAST(IFNULL(NULLIF(@Amount, ''), 0) AS REAL) <= CAST(IFNULL(NULLIF(@AdjIncomeLosses, ''), 0) AS REAL);

SELECT CASE WHEN changes() = 0 THEN '1' ELSE '0' END AS ResultReturn;
