-- Finproc_M_ReportReferenceNoInsert: adds the report reference numbers of a company
-- (M_ReportReferenceNo, one row per company). Caller: clsReportReferenceNo.vb gf_SaveRecord, with
-- CompanyID and every schedule. The parameters drop the underscores of the columns
-- (@ScheduleI11 is ScheduleI_1_1, @ScheduleQ1 is ScheduleQ_1). A value left out is blank.
INSERT INTO M_ReportReferenceNo (CompanyID, ScheduleB1, ScheduleB2, ScheduleB3, ScheduleC, ScheduleD,
    ScheduleE, ScheduleG, ScheduleI_1, ScheduleI_1_1, ScheduleI_1_2, ScheduleI_2, ScheduleI_1_3, ScheduleI_3,
    ScheduleJ_2, ScheduleJ_2_1, ScheduleJ_3, ScheduleO, ScheduleP, ScheduleP_1_1, ScheduleP_1_2, ScheduleP_2,
    ScheduleP_2_1, ScheduleP_2_2, ScheduleQ, ScheduleQ_1, ScheduleQ_2, Step4, Step5, Step6)
VALUES (@CompanyID, IFNULL(@ScheduleB1, ''), IFNULL(@ScheduleB2, ''), IFNULL(@ScheduleB3, ''),
    IFNULL(@ScheduleC, ''), IFNULL(@ScheduleD, ''), IFNULL(@ScheduleE, ''), IFNULL(@ScheduleG, ''),
    IFNULL(@ScheduleI1, ''), IFNULL(@ScheduleI11, ''), IFNULL(@ScheduleI12, ''), IFNULL(@ScheduleI2, ''),
    IFNULL(@ScheduleI13, ''), IFNULL(@ScheduleI3, ''), IFNULL(@ScheduleJ2, ''), IFNULL(@ScheduleJ21, ''),
    IFNULL(@ScheduleJ3, ''), IFNULL(@ScheduleO, ''), IFNULL(@ScheduleP, ''), IFNULL(@ScheduleP11, ''),
    IFNULL(@ScheduleP12, ''), IFNULL(@ScheduleP2, ''), IFNULL(@ScheduleP21, ''), IFNULL(@ScheduleP22, ''),
    IFNULL(@ScheduleQ, ''), IFNULL(@ScheduleQ1, ''), IFNULL(@ScheduleQ2, ''),
    IFNULL(@Step4, ''), IFNULL(@Step5, ''), IFNULL(@Step6, ''));
