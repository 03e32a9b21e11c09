-- Finproc_M_ReportReferenceNoDelete: deletes the report reference numbers of a company
-- (M_ReportReferenceNo). Caller: clsReportReferenceNo.vb gf_DeleteRecord (CompanyID).
DELETE FROM M_ReportReferenceNo WHERE CompanyID = @CompanyID;
