-- Finproc_M_ReportReferenceNoUpdate: saves the report reference numbers of a company
-- (M_ReportReferenceNo). Caller: clsReportReferenceNo.vb gf_SaveRecord, with CompanyID and every
-- schedule; the parameters drop the underscores of the columns, as for the insert. A value left out
-- is blank.
UPDATE M_ReportReferenceNo SET ScheduleB1 = IFNULL(@ScheduleB1, ''), ScheduleB2 = IFNULL(@ScheduleB2, ''),
    ScheduleB3 = IFNULL(@ScheduleB3, ''), ScheduleC = IFNULL(@ScheduleC, ''), ScheduleD = IFNULL(@ScheduleD, ''),
    ScheduleE = IFNULL(@ScheduleE, ''), ScheduleG = IFNULL(@ScheduleG, ''),
    ScheduleI_1 = IFNULL(@ScheduleI1, ''), ScheduleI_1_1 = IFNULL(@ScheduleI11, ''),
    ScheduleI_1_2 = IFNULL(@ScheduleI12, ''), ScheduleI_2 = IFNULL(@ScheduleI2, ''),
    ScheduleI_1_3 = IFNULL(@ScheduleI13, ''), ScheduleI_3 = IFNULL(@ScheduleI3, ''),
    ScheduleJ_2 = IFNULL(@ScheduleJ2, ''), ScheduleJ_2_1 = IFNULL(@ScheduleJ21, ''), ScheduleJ_3 = IFNULL(@ScheduleJ3, ''),
    ScheduleO = IFNULL(@ScheduleO, ''), ScheduleP = IFNULL(@ScheduleP, ''),
    ScheduleP_1_1 = IFNULL(@ScheduleP11, ''), ScheduleP_1_2 = IFNULL(@ScheduleP12, ''),
    ScheduleP_2 = IFNULL(@ScheduleP2, ''), ScheduleP_2_1 = IFNULL(@ScheduleP21, ''), ScheduleP_2_2 = IFNULL(@ScheduleP22, ''),
    ScheduleQ = IFNULL(@ScheduleQ, ''), ScheduleQ_1 = IFNULL(@ScheduleQ1, ''), ScheduleQ_2 = IFNULL(@ScheduleQ2, ''),
    Step4 = IFNULL(@Step4, ''), Step5 = IFNULL(@Step5, ''), Step6 = IFNULL(@Step6, '')
WHERE CompanyID = @CompanyID;
