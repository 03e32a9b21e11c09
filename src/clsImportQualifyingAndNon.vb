Imports System.Data.SqlClient
''' <summary>
''' Imports one sheet of qualifying and non-qualifying figures per sub-category. The sheet is
''' validated in full first. The import then creates or updates the main and sub-category rows for
''' each sheet row, optionally checks the carried-forward balance against a threshold, and writes
''' four amount rows for the period. The checkboxes on the passed form decide which columns are
''' actually stored.
''' </summary>
Public Class clsImportQualifyingAndNon
    Inherits clsData

    Dim pclsMainCategory As clsMainCategory
    Dim pclsSubCategory As clsSubCategory

#Region " MustOverride Functions "
    Public Overrides Function gf_DeleteRecord() As Boolean

    End Function

    Public Overrides Function gf_IntializeForm() As Boolean

    End Function

    Public Overrides Function gf_RetrieveRecord() As DataSet

    End Function

    Public Overrides Function gf_SaveRecord() As Boolean

    End Function

    Public Overrides Function gf_Validate() As Boolean

    End Function

#End Region

#Region " Class Specific Functions"

    ''' <summary>
    ''' Prepares the import form: enables every field checkbox, loads the company's fiscal years and
    ''' the current year's periods into drop-down lists, and decides whether the period list is
    ''' shown. Whether cmbPeriod is visible later controls how pf_InsertQualiAndNonRecord treats
    ''' historical adjustments.
    ''' </summary>
    Public Overloads Function gf_IntializeForm(ByRef inform As T_ImportQualifyingAndNon) As Boolean
        Dim lds As DataSet
        inform.CloseToolStripButton.Enabled = True
        ' The form name and group id are handed to the login helper before any data is loaded into
        ' the form.
        gclsLogin.gf_Login(inform, "T_ImportQualifyingAndNon", gGroupId)
        inform.chkAll.Checked = False
        inform.chkADNonQualifyingChrgPeriod.Enabled = True
        inform.chkADNonQualiHistoricalAdj.Enabled = True
        inform.chkADQualifyingChrgPeriod.Enabled = True
        inform.chkADQualiHistoricalAdj.Enabled = True
        inform.chkNonQualifyingAdditions.Enabled = True
        inform.chkNonQualiHistoricalAdj.Enabled = True
        inform.chkQualAdditions.Enabled = True
        inform.chkQualiHistoricalAdj.Enabled = True

        ' Years are limited to the signed-in company. The combo uses the single FiscalYear column
        ' for both display and value, so SelectedValue is the year text itself.
        lds = gf_ExecuteDataset("Select FiscalYear From M_Year Where CompanyID ='" & gCompanyID & "'")
        inform.cmbYear.DropDownStyle = ComboBoxStyle.DropDownList
        inform.cmbYear.DataSource = lds.Tables(0)
        inform.cmbYear.DisplayMember = lds.Tables(0).Columns(0).ToString
        inform.cmbYear.ValueMember = lds.Tables(0).Columns(0).ToString
        ' Preselects the current year; if gCurrentYear is not among the loaded rows, no year is
        ' selected.
        inform.cmbYear.SelectedValue = gCurrentYear
        lds.Dispose()


        ' FiscalMonth is cast to int for ordering because a text sort would put "10" before "2".
        ' Only the current year's periods are loaded here.
        lds = gf_ExecuteDataset("Select FiscalMonth From M_Period Where CompanyID ='" & gCompanyID & "' AND FiscalYear ='" & gCurrentYear & "' ORDER BY CAST(FiscalMonth as int)")
        inform.cmbPeriod.DropDownStyle = ComboBoxStyle.DropDownList
        inform.cmbPeriod.DataSource = lds.Tables(0)
        inform.cmbPeriod.DisplayMember = lds.Tables(0).Columns(0).ToString
        inform.cmbPeriod.ValueMember = lds.Tables(0).Columns(0).ToString
        ' In YEAR mode there is no period choice: the list is hidden and its text is set to the
        ' value retrieveMaxPeriod returns for the current year. That hidden state makes
        ' pf_InsertQualiAndNonRecord keep historical adjustments for every import.
        If gTransactionYearType = "YEAR" Then
            inform.cmbPeriod.Visible = False
            inform.cmbPeriod.Text = retrieveMaxPeriod(gCurrentYear)
            inform.lblPeriod.Visible = False
        Else
            inform.cmbPeriod.Visible = True
            inform.lblPeriod.Visible = True
        End If

    End Function

    ''' <summary>
    ''' Runs the whole import for the file named on the form. It reads sheet QNQ$, rejects the file
    ''' if any row fails validation, then handles each row in turn. For each row it creates or
    ''' updates the category records, runs the optional carry-forward threshold check, and writes
    ''' the period amounts. It returns True only when every row got through. Nothing in this method
    ''' undoes rows already written when a later row fails.
    ''' </summary>
    Public Function gf_ImportQualifyingAndNon(ByRef inform As T_ImportQualifyingAndNon) As Boolean
     
        Try
            Dim lds As New DataSet
            Dim lint As Integer

            Dim sCategoryId As String = ""
            Dim sSubCategoryId As String = ""
            ' Declared once, outside the row loop, so these two values carry over from one row to
            ' the next unless pf_CalcualteExistingTreshold overwrites them.
            Dim ExistThresholdValue As Double
            Dim IsThresholdCFRestrict As Boolean

            ' Loads the sheet named QNQ$ from the file in the location box into lds. A False
            ' result ends the import before validation or any database write.
            If Not ExcelConnection(inform.txtLocation.Text, lds, "QNQ$") Then Return False
            ' Validation covers every row before any write, so a bad value in any row stops the
            ' import with the database untouched.
            If Not pf_ImportQualiAndNonRecordValidation(lds, inform) Then Return False

            inform.ProgressBar.Value = 0
            Dim ldtb As DataTable = lds.Tables(0)
            ' The bar's maximum is twice the row count and each imported row adds 2, so the import
            ' fills it exactly. Validation already advanced it by 1 per row, which is why the
            ' value is reset to 0 first.
            inform.ProgressBar.Maximum = ldtb.Rows.Count * 2

            For lint = 0 To ldtb.Rows.Count - 1
                ' Four outcomes from the two lookups: neither exists (create both), main only
                ' (create the sub-category), both (update the sub-category), or a sub-category
                ' without its main (abort). VB's And evaluates both sides left to right, so the
                ' main lookup always sets sCategoryId before the sub-category lookup uses it.
                ' Column map: 0 main description, 1 sub description, 2 financing type, 3 to 5
                ' depreciation rate, 6 threshold, 7 and 8 the Y flags.
                If pf_CheckIsMainCategoryExits(IsDBStrNull(ldtb.Rows(lint).Item(0)), sCategoryId) = False And pf_CheckIsSubCategoryExits(IsDBStrNull(ldtb.Rows(lint).Item(1)), sSubCategoryId, IsDBStrNull(ldtb.Rows(lint).Item(2)), sCategoryId) = False Then
                    ' The new main category id comes back through sCategoryId and is passed
                    ' straight to the sub-category insert on the next line.
                    If pf_InsertMainCategoryRecord(IsDBStrNull(ldtb.Rows(lint).Item(0)), sCategoryId) = False Then Return False
                    ' On success sSubCategoryId holds the new id, which the threshold check and
                    ' pf_InsertQualiAndNonRecord below depend on.
                    If pf_InsertSubCategoryRecord(inform, IsDBStrNull(ldtb.Rows(lint).Item(1)), sCategoryId, IsDBStrNull(ldtb.Rows(lint).Item(2)), sSubCategoryId, IsDBStrNull(ldtb.Rows(lint).Item(3)), IsDBStrNull(ldtb.Rows(lint).Item(4)), IsDBStrNull(ldtb.Rows(lint).Item(5)), IsDBNumberNull(ldtb.Rows(lint).Item(6)), IsDBStrNull(ldtb.Rows(lint).Item(7)), IsDBStrNull(ldtb.Rows(lint).Item(8))) = False Then Return False
                ElseIf pf_CheckIsMainCategoryExits(IsDBStrNull(ldtb.Rows(lint).Item(0)), sCategoryId) = True And pf_CheckIsSubCategoryExits(IsDBStrNull(ldtb.Rows(lint).Item(1)), sSubCategoryId, IsDBStrNull(ldtb.Rows(lint).Item(2)), sCategoryId) = False Then
                    If pf_InsertSubCategoryRecord(inform, IsDBStrNull(ldtb.Rows(lint).Item(1)), sCategoryId, IsDBStrNull(ldtb.Rows(lint).Item(2)), sSubCategoryId, IsDBStrNull(ldtb.Rows(lint).Item(3)), IsDBStrNull(ldtb.Rows(lint).Item(4)), IsDBStrNull(ldtb.Rows(lint).Item(5)), IsDBNumberNull(ldtb.Rows(lint).Item(6)), IsDBStrNull(ldtb.Rows(lint).Item(7)), IsDBStrNull(ldtb.Rows(lint).Item(8))) = False Then Return False
                ElseIf pf_CheckIsMainCategoryExits(IsDBStrNull(ldtb.Rows(lint).Item(0)), sCategoryId) = True And pf_CheckIsSubCategoryExits(IsDBStrNull(ldtb.Rows(lint).Item(1)), sSubCategoryId, IsDBStrNull(ldtb.Rows(lint).Item(2)), sCategoryId) = True Then
                    ' The existing sub-category is only changed for columns the row fills in and
                    ' the user ticked; blank cells leave stored values as they are.
                    If pf_UpdateSubCategoryRecord(inform, IsDBStrNull(ldtb.Rows(lint).Item(1)), sCategoryId, IsDBStrNull(ldtb.Rows(lint).Item(2)), sSubCategoryId, IsDBStrNull(ldtb.Rows(lint).Item(3)), IsDBStrNull(ldtb.Rows(lint).Item(4)), IsDBStrNull(ldtb.Rows(lint).Item(5)), IsDBStrNull(ldtb.Rows(lint).Item(6)), IsDBStrNull(ldtb.Rows(lint).Item(7)), IsDBStrNull(ldtb.Rows(lint).Item(8))) = False Then
                        Return False
                    End If
                ElseIf pf_CheckIsMainCategoryExits(IsDBStrNull(ldtb.Rows(lint).Item(0)), sCategoryId) = False And pf_CheckIsSubCategoryExits(IsDBStrNull(ldtb.Rows(lint).Item(1)), sSubCategoryId, IsDBStrNull(ldtb.Rows(lint).Item(2)), sCategoryId) = True Then
                    ' With no main category, the sub-category lookup ran against an empty category
                    ' id. Reaching this branch therefore ends the whole import with False.
                    Return False
                End If

                ' The threshold check runs before this row's amounts are written. pf_CalculateCF
                ' can then subtract the values already stored for the month and add the incoming
                ' ones. It only applies when qualifying CSR figures (the AD checkboxes) can
                ' change, or when chkAll is ticked.
                If inform.chkAll.Checked Or (inform.chkThreshold.Checked = True And (inform.chkADQualiHistoricalAdj.Checked = True Or inform.chkADQualifyingChrgPeriod.Checked = True)) Then
                    ' Column 8 is the restrict-carry-forward flag. When it is filled, the row's
                    ' own threshold in column 6 is the limit. When it is blank, the stored
                    ' sub-category settings decide.
                    If IsDBStrNull(ldtb.Rows(lint).Item(8)) <> "" Then
                        ' Validation has already limited a non-blank value in column 8 to Y or y
                        ' after trimming.
                        If (IsDBStrNull(Trim(ldtb.Rows(lint).Item(8))) = "Y" Or IsDBStrNull(Trim(ldtb.Rows(lint).Item(8))) = "y") Then
                            ' Passes columns 10 and 13, the values written to the QUALIFYING/CSR
                            ' row, as the incoming historical adjustment and addition. The year
                            ' and month come from the form's combos.
                            If pf_CalculateCF(sSubCategoryId, sCategoryId, inform.cmbYear.SelectedValue, inform.cmbPeriod.SelectedValue, IsDBNumberNull(ldtb.Rows(lint).Item(10)), IsDBNumberNull(ldtb.Rows(lint).Item(13)), IsDBNumberNull(ldtb.Rows(lint).Item(6)), lint, inform) = False Then Return False
                        End If
                    Else
                        ' The sub-category id is passed into the parameter named sCategoryId, and
                        ' the query matches it against SubCategoryId. Because the category step
                        ' above has already run, the stored threshold includes any update this row
                        ' made.
                        pf_CalcualteExistingTreshold(ExistThresholdValue, sSubCategoryId, IsThresholdCFRestrict)
                        If IsThresholdCFRestrict = True Then
                            If pf_CalculateCF(sSubCategoryId, sCategoryId, inform.cmbYear.SelectedValue, inform.cmbPeriod.SelectedValue, IsDBNumberNull(ldtb.Rows(lint).Item(10)), IsDBNumberNull(ldtb.Rows(lint).Item(13)), ExistThresholdValue, lint, inform) = False Then Return False
                        End If
                    End If
                ElseIf inform.chkThreshold.Checked = False And (inform.chkADQualiHistoricalAdj.Checked = True Or inform.chkADQualifyingChrgPeriod.Checked = True) Then
                    pf_CalcualteExistingTreshold(ExistThresholdValue, sSubCategoryId, IsThresholdCFRestrict)
                    If IsThresholdCFRestrict = True Then
                        If pf_CalculateCF(sSubCategoryId, sCategoryId, inform.cmbYear.SelectedValue, inform.cmbPeriod.SelectedValue, IsDBNumberNull(ldtb.Rows(lint).Item(10)), IsDBNumberNull(ldtb.Rows(lint).Item(13)), ExistThresholdValue, lint, inform) = False Then Return False
                    End If
                End If

                ' The two cost historical adjustments (10, 11) and additions (13, 14) go to the
                ' CSR rows. Columns 16, 17, 19 and 20 go to the AP rows. The month is the period
                ' combo's selected value.
                If pf_InsertQualiAndNonRecord(inform, sSubCategoryId, inform.cmbPeriod.SelectedValue, IsDBStrNull(ldtb.Rows(lint).Item(2)), IsDBNumberNull(ldtb.Rows(lint).Item(10)), IsDBNumberNull(ldtb.Rows(lint).Item(11)), IsDBNumberNull(ldtb.Rows(lint).Item(13)), IsDBNumberNull(ldtb.Rows(lint).Item(14)), IsDBNumberNull(ldtb.Rows(lint).Item(16)), IsDBNumberNull(ldtb.Rows(lint).Item(17)), IsDBNumberNull(ldtb.Rows(lint).Item(19)), IsDBNumberNull(ldtb.Rows(lint).Item(20))) = False Then Return False

                inform.ProgressBar.Increment(2)
                ' DoEvents lets the progress bar repaint during a long import, but it also lets
                ' other form events run between rows.
                Application.DoEvents()
            Next
            ldtb = Nothing

            Return True
           
         Catch ex As Exception
            ' Any unexpected exception is reported through the error handler and the import
            ' returns False. Rows processed before the exception remain written.
            gf_ImportQualifyingAndNon = False
            gclsError.gf_ErrorHandler(ex, True)
        End Try

    End Function

    ''' <summary>
    ''' Looks up a main category by trimmed description within the current company. It returns True
    ''' and the id through sCategoryId when found. On no match or an error it returns False with
    ''' sCategoryId set to "". When several rows share the description, the first returned row wins.
    ''' </summary>
    Private Function pf_CheckIsMainCategoryExits(ByVal sMainCategoryDesc As String, ByRef sCategoryId As String) As Boolean
        Dim lds As DataSet
        Dim lsqlstr As String

        Try
            ' Single quotes are doubled so a description like Men's Tools becomes Men''s Tools
            ' inside the quoted literal and still matches the stored text.
            lsqlstr = "SELECT CategoryID FROM M_MainCategory WHERE Description='" & Replace(Trim(sMainCategoryDesc), "'", "''") & "' AND CompanyID='" & gCompanyID & "'"
            lds = gf_ExecuteDataset(lsqlstr)

            If lds.Tables(0).Rows.Count > 0 Then
                sCategoryId = lds.Tables(0).Rows(0).Item("CategoryID")
                Return True
            Else
                sCategoryId = ""
                Return False
            End If

        Catch ex As Exception
            sCategoryId = ""
            pf_CheckIsMainCategoryExits = False
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Function

    ''' <summary>
    ''' Looks up a sub-category by trimmed description, company, financing code and the parent
    ''' category id. The id is returned through sSubCategoryId, which is set to "" when nothing
    ''' matches or the query fails.
    ''' </summary>
    Private Function pf_CheckIsSubCategoryExits(ByVal sSubCategoryDesc As String, ByRef sSubCategoryId As String, ByVal sFinType As String, ByRef sCategoryId As String) As Boolean
        Dim lds As DataSet
        Dim lsqlstr As String
        Dim sFinanceTypeCode As String

        Try
            ' Financing type "1" maps to FINTYPE2 and "2" to FINTYPE3. The same mapping is used by
            ' the insert methods, so lookups and inserts agree.
            If sFinType = 1 Then
                sFinanceTypeCode = "FINTYPE2"
            ElseIf sFinType = 2 Then
                sFinanceTypeCode = "FINTYPE3"
            End If
            ' Because the financing code and parent category are part of the key, the same
            ' description under another category or financing type counts as not existing and
            ' leads to a new sub-category.
            lsqlstr = "SELECT SubCategoryID FROM M_SubCategory WHERE Description='" & Replace(Trim(sSubCategoryDesc), "'", "''") & "' AND CompanyID='" & gCompanyID & "' AND TypeOfFinancingCode='" & sFinanceTypeCode & "' AND CategoryID='" & sCategoryId & "'"
            lds = gf_ExecuteDataset(lsqlstr)

            If lds.Tables(0).Rows.Count > 0 Then
                sSubCategoryId = lds.Tables(0).Rows(0).Item("SubCategoryID")
                Return True
            Else
                sSubCategoryId = ""
                Return False
            End If

        Catch ex As Exception
            sSubCategoryId = ""
            pf_CheckIsSubCategoryExits = False
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Function

    ''' <summary>
    ''' Creates a main category through Finproc_M_MainCategoryInsert and returns the generated id
    ''' through sCategoryId. On an exception it reports the error and returns the Boolean default,
    ''' False.
    ''' </summary>
    Private Function pf_InsertMainCategoryRecord(ByRef sCategoryDesc As String, ByRef sCategoryId As String) As Boolean
        Dim prmCompanyId As New SqlClient.SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
        Dim prmCategoryID As New SqlClient.SqlParameter("@CategoryID", SqlDbType.NVarChar, 20)
        Dim prmCategoryDesc As New SqlClient.SqlParameter("@Description", SqlDbType.NVarChar, 100)
        Dim prmCategoryIdRet As New SqlClient.SqlParameter("@CategoryIDRet", SqlDbType.NVarChar, 20)
        Dim strProcessName As String


        Try
            strProcessName = "Finproc_M_MainCategoryInsert"

            ' The new id is produced by the procedure and read back from this output parameter
            ' after the call.
            prmCategoryIdRet.Direction = ParameterDirection.Output

            prmCompanyId.Value = gCompanyID
            prmCategoryDesc.Value = Trim(sCategoryDesc)

            gf_ExecuteStoredProcedure(CommandType.StoredProcedure, strProcessName, prmCategoryID, prmCompanyId, prmCategoryDesc, prmCategoryIdRet)

            ' A null output value becomes "" via IsDBStrNull, so the caller always receives a
            ' string.
            sCategoryId = IsDBStrNull(prmCategoryIdRet.Value)
            pf_InsertMainCategoryRecord = True

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Function

    ''' <summary>
    ''' Creates a sub-category under sCategoryID through Finproc_M_SubCategoryInsert. Depreciation
    ''' and threshold settings are taken from the row only where the form's checkboxes allow;
    ''' everything else is sent as zero or False. The generated id is returned through
    ''' sSubCategoryID. A financing type other than "1" or "2" is reported and returns False without
    ''' calling the procedure.
    ''' </summary>
    Private Function pf_InsertSubCategoryRecord(ByRef inform As T_ImportQualifyingAndNon, ByRef sSubCategoryDesc As String, ByRef sCategoryID As String, ByRef sTypeOfFinancing As String, ByRef sSubCategoryID As String, ByRef DepreciationRatePercentage As String, ByRef DepreciationRateDenominator As String, ByRef DepreciationRateNumerator As String, ByRef ThresholdAmount As String, ByRef UseThreshold As String, ByRef RestrictCarryForward As String) As Boolean
        Dim prmCompanyId As New SqlClient.SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
        Dim prmSubCategoryID As New SqlClient.SqlParameter("@SubCategoryID", SqlDbType.NVarChar, 20)
        Dim prmCategoryID As New SqlClient.SqlParameter("@CategoryID", SqlDbType.NVarChar, 20)
        Dim prmSubCategoryDesc As New SqlClient.SqlParameter("@Description", SqlDbType.NVarChar, 100)
        Dim prmTypeOfFinancing As New SqlClient.SqlParameter("@TypeOfFinancingCode", SqlDbType.NVarChar, 20)
        Dim prmSubCategoryIdRet As New SqlClient.SqlParameter("@SubCategoryIDRet", SqlDbType.NVarChar, 20)
        Dim prmDepreciationRatePercentage As New SqlClient.SqlParameter("@DepreciationRatePercentage", SqlDbType.Float)
        Dim prmDepreciationRateDenominator As New SqlClient.SqlParameter("@DepreciationRateDenominator", SqlDbType.Float)
        Dim prmDepreciationRateNumerator As New SqlClient.SqlParameter("@DepreciationRateNumerator", SqlDbType.Float)
        Dim prmThresholdAmmt As New SqlClient.SqlParameter("@ThresholdAmount", SqlDbType.Float)
        Dim prmUseThreshold As New SqlClient.SqlParameter("@UseThreshold", SqlDbType.Bit)
        Dim prmRestrictCarryForward As New SqlClient.SqlParameter("@RestrictCarryForward", SqlDbType.Bit)
        Dim strProcessName As String

        Try

            If sTypeOfFinancing <> "1" And sTypeOfFinancing <> "2" Then
                gclsError.gf_ErrorHandler("InvalidImportQualiAndNonFinType", MessageBoxButtons.OK, MessageBoxIcon.Error, True)
                Return False
            End If
            strProcessName = "Finproc_M_SubCategoryInsert"

            prmSubCategoryIdRet.Direction = ParameterDirection.Output

            ' SubCategoryID is sent empty; the real id comes back in @SubCategoryIDRet.
            prmSubCategoryID.Value = ""
            prmCompanyId.Value = gCompanyID
            prmSubCategoryDesc.Value = Trim(sSubCategoryDesc)
            prmCategoryID.Value = sCategoryID
            If sTypeOfFinancing = "1" Then
                prmTypeOfFinancing.Value = "FINTYPE2"
            ElseIf sTypeOfFinancing = "2" Then
                prmTypeOfFinancing.Value = "FINTYPE3"
            End If
            ' A percentage takes priority over a fraction: when column 3 is filled, the
            ' denominator and numerator are sent as 0. The fraction is used only when the
            ' percentage is blank and both parts are present. If neither form is complete, or the
            ' depreciation box and chkAll are both unticked, all three go in as 0.
            If DepreciationRatePercentage <> "" Then
                If inform.chkAll.Checked = True Or inform.chkDepreciationPercentage.Checked = True Then
                    prmDepreciationRatePercentage.Value = DepreciationRatePercentage
                    prmDepreciationRateDenominator.Value = 0
                    prmDepreciationRateNumerator.Value = 0
                Else
                    prmDepreciationRatePercentage.Value = 0
                    prmDepreciationRateDenominator.Value = 0
                    prmDepreciationRateNumerator.Value = 0
                End If

            ElseIf DepreciationRateDenominator <> "" And DepreciationRateNumerator <> "" Then
                If inform.chkAll.Checked = True Or inform.chkDepreciationPercentage.Checked = True Then
                    prmDepreciationRatePercentage.Value = 0
                    prmDepreciationRateDenominator.Value = DepreciationRateDenominator
                    prmDepreciationRateNumerator.Value = DepreciationRateNumerator
                Else
                    prmDepreciationRatePercentage.Value = 0
                    prmDepreciationRateDenominator.Value = 0
                    prmDepreciationRateNumerator.Value = 0
                End If
            Else
                prmDepreciationRatePercentage.Value = 0
                prmDepreciationRateDenominator.Value = 0
                prmDepreciationRateNumerator.Value = 0
            End If



            ' With threshold importing allowed, any non-blank flag cell counts as True; validation
            ' has already limited such cells to Y or y. For example, UseThreshold "Y" with
            ' RestrictCarryForward "" sends True and False. Without permission, amount 0 and both
            ' flags False are stored.
            If inform.chkAll.Checked = True Or inform.chkThreshold.Checked = True Then
                prmThresholdAmmt.Value = ThresholdAmount
                If UseThreshold = "" Then
                    prmUseThreshold.Value = False
                Else
                    prmUseThreshold.Value = True
                End If
                If RestrictCarryForward = "" Then
                    prmRestrictCarryForward.Value = False
                Else
                    prmRestrictCarryForward.Value = True
                End If
            Else
                prmThresholdAmmt.Value = 0
                prmUseThreshold.Value = False
                prmRestrictCarryForward.Value = False
            End If


            gf_ExecuteStoredProcedure(CommandType.StoredProcedure, strProcessName, prmSubCategoryID, prmCompanyId, prmTypeOfFinancing, prmSubCategoryDesc, prmCategoryID, prmDepreciationRatePercentage, prmDepreciationRateDenominator, prmDepreciationRateNumerator, prmThresholdAmmt, prmUseThreshold, prmRestrictCarryForward, prmSubCategoryIdRet)
            ' Hands the generated id back through the ByRef argument, so the caller's
            ' sSubCategoryId is filled before the threshold check and amount insert run.
            sSubCategoryID = prmSubCategoryIdRet.Value
            pf_InsertSubCategoryRecord = True

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try

    End Function

    ''' <summary>
    ''' Updates an existing sub-category in place, one UPDATE per setting, always scoped by company
    ''' and sub-category id. Each group changes only when the row supplies it and the matching
    ''' checkbox or chkAll is ticked. It returns True even when nothing was updated, and False only
    ''' after a reported exception.
    ''' </summary>
    Private Function pf_UpdateSubCategoryRecord(ByRef inform As T_ImportQualifyingAndNon, ByRef sSubCategoryDesc As String, ByRef sCategoryID As String, ByRef sTypeOfFinancing As String, ByRef sSubCategoryID As String, ByRef DepreciationRatePercentage As String, ByRef DepreciationRateDenominator As String, ByRef DepreciationRateNumerator As String, ByRef ThresholdAmount As String, ByRef UseThreshold As String, ByRef RestrictCarryForward As String) As Boolean
        Dim lds As DataSet
        Try

            Dim blnUseThreshold As Boolean
            Dim blnRestrictCarryForward As Boolean

            Pf_UpdateSubCategoryRecord = True
            ' Same priority as the insert: a percentage clears the fraction to 0, and a complete
            ' fraction clears the percentage to 0. A row with only one fraction part changes
            ' nothing here.
            If DepreciationRatePercentage <> "" Then
                If inform.chkAll.Checked = True Or inform.chkDepreciationPercentage.Checked = True Then
                    lds = gf_ExecuteDataset("UPDATE M_SubCategory SET DepreciationRatePercentage='" & DepreciationRatePercentage & "' ,DepreciationRateDenominator='0',DepreciationRateNumerator='0' WHERE CompanyID='" & gCompanyID & "' AND SubCategoryID='" & sSubCategoryID & "' ")
                    lds.Dispose()
                End If
            ElseIf DepreciationRateDenominator <> "" And DepreciationRateNumerator <> "" Then
                If inform.chkAll.Checked = True Or inform.chkDepreciationPercentage.Checked = True Then
                    lds = gf_ExecuteDataset("UPDATE M_SubCategory SET DepreciationRateDenominator='" & DepreciationRateDenominator & "' ,DepreciationRateNumerator='" & DepreciationRateNumerator & "' ,DepreciationRatePercentage='0' WHERE CompanyID='" & gCompanyID & "' AND SubCategoryID='" & sSubCategoryID & "' ")
                    lds.Dispose()
                End If
            End If


            ' The two flags are only rewritten when a threshold amount is present, so a blank
            ' threshold cell keeps all three stored threshold settings.
            If ThresholdAmount <> "" Then
                If inform.chkAll.Checked = True Or inform.chkThreshold.Checked = True Then

                    lds = gf_ExecuteDataset("UPDATE M_SubCategory SET ThresholdAmount='" & ThresholdAmount & "' WHERE CompanyID='" & gCompanyID & "' AND SubCategoryID='" & sSubCategoryID & "' ")
                    lds.Dispose()
                    If UseThreshold = "" Then
                        blnUseThreshold = False
                    Else
                        blnUseThreshold = True
                    End If
                    ' Concatenating a Boolean produces the text True or False, which SQL Server
                    ' converts when assigning to a bit column.
                    lds = gf_ExecuteDataset("UPDATE M_SubCategory SET UseThreshold='" & blnUseThreshold & "' WHERE CompanyID='" & gCompanyID & "' AND SubCategoryID='" & sSubCategoryID & "' ")
                    lds.Dispose()

                    If RestrictCarryForward = "" Then
                        blnRestrictCarryForward = False
                    Else
                        blnRestrictCarryForward = True
                    End If
                    lds = gf_ExecuteDataset("UPDATE M_SubCategory SET RestrictCarryForward='" & blnRestrictCarryForward & "' WHERE CompanyID='" & gCompanyID & "' AND SubCategoryID='" & sSubCategoryID & "' ")
                    lds.Dispose()
                End If
            End If
        Catch ex As Exception
            Pf_UpdateSubCategoryRecord = False
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Function

    ''' <summary>
    ''' Writes the four amount rows for a sub-category and month: QUALIFYING and NONQUALIFYING, each
    ''' for code types AP and CSR. If any row already exists for the sub-category, current year and
    ''' month, the existing rows are updated field by field. Otherwise the four rows are inserted
    ''' through a stored procedure. Checkboxes decide which of the eight amounts are taken from the
    ''' sheet.
    ''' </summary>
    Private Function pf_InsertQualiAndNonRecord(ByRef inform As T_ImportQualifyingAndNon, ByRef sSubCategory As String, ByRef sFiscalMonth As String, ByRef sTypeOfFinance As String, ByRef dQualiDepHistoricalAdj As Double, ByRef dNonQualiDepHistoricalAdj As Double, ByRef dQualiDepAdditions As Double, ByRef dNonQualiDepAdditions As Double, ByRef dQualiACHistoricalAdj As Double, ByRef dNonQualiACHistoricalAdj As Double, ByRef dQualiACAdditions As Double, ByRef dNonQualiACAdditions As Double) As Boolean

        Dim prmCompanyId As New SqlClient.SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
        Dim prmFiscalYear As New SqlClient.SqlParameter("@FiscalYear", SqlDbType.NVarChar, 20)
        Dim prmFiscalMonth As New SqlClient.SqlParameter("@FiscalMonth", SqlDbType.NVarChar, 20)
        Dim prmSubCatergoryID As New SqlClient.SqlParameter("@SubCategoryID", SqlDbType.NVarChar, 20)
        Dim prmDataType As New SqlClient.SqlParameter("@DataType", SqlDbType.NVarChar, 20)
        Dim prmCodeType As New SqlClient.SqlParameter("@CodeType", SqlDbType.NVarChar, 20)
        Dim prmHistoricalAdjustment As New SqlClient.SqlParameter("@HistoricalAdjustment", SqlDbType.Float, 20)
        Dim prmAddition As New SqlClient.SqlParameter("@Addition", SqlDbType.Float, 20)
        Dim prmDisposal As New SqlClient.SqlParameter("@Disposal", SqlDbType.Float, 20)
        Dim prmFinanceType As New SqlClient.SqlParameter("@FinanceType", SqlDbType.NVarChar, 20)
        Dim lds As DataSet
        Dim lstrProcessName As String
        Dim lintI As Integer
        Dim lintType As Integer

        Try
            ' When a period is chosen on screen, historical adjustments are only kept for month
            ' "1"; every other month stores 0 for all four. In YEAR mode the period combo is
            ' hidden, so they are always kept.
            If inform.cmbPeriod.Visible = True And sFiscalMonth <> "1" Then
                dQualiDepHistoricalAdj = 0
                dNonQualiDepHistoricalAdj = 0
                dQualiACHistoricalAdj = 0
                dNonQualiACHistoricalAdj = 0
            End If

            ' Finding any existing row for the month sends the method down the update path for all
            ' four DataType/CodeType pairs.
            lds = gf_ExecuteDataset("Select * From M_QualifyingAndNon_Main Where CompanyID ='" & gCompanyID & "' AND SubCategoryID ='" & sSubCategory & "' AND FiscalYear ='" & gCurrentYear & "' AND CAST(FiscalMonth as int)='" & sFiscalMonth & "'")
            If lds.Tables(0).Rows.Count > 0 Then

                ' Cases 1 to 4 are QUALIFYING/AP, NONQUALIFYING/AP, QUALIFYING/CSR and
                ' NONQUALIFYING/CSR. Each UPDATE changes only the column whose checkbox (or
                ' chkAll) is ticked and leaves the other stored value untouched.
                For lintI = 1 To 4
                    Select Case lintI
                        Case 1

                            If inform.chkAll.Checked = True Or inform.chkQualiHistoricalAdj.Checked = True Then
                                lds.Dispose()
                                lds = gf_ExecuteDataset("UPDATE M_QualifyingAndNon_Main SET HistoricalAdjustment='" & dQualiACHistoricalAdj & "' WHERE DataType='QUALIFYING' AND CodeType='AP' AND CompanyID='" & gCompanyID & "' AND SubCategoryID='" & sSubCategory & "' AND FiscalYear='" & gCurrentYear & "' AND FiscalMonth='" & sFiscalMonth & "'")
                            End If
                            If inform.chkAll.Checked = True Or inform.chkQualAdditions.Checked = True Then
                                ' Additions are stored as positive numbers: an incoming -250 is
                                ' written as 250. Historical adjustments keep their sign.
                                If dQualiACAdditions < 0 Then
                                    dQualiACAdditions = dQualiACAdditions * -1
                                End If
                                lds.Dispose()
                                lds = gf_ExecuteDataset("UPDATE M_QualifyingAndNon_Main SET Addition='" & dQualiACAdditions & "' WHERE DataType='QUALIFYING' AND CodeType='AP' AND CompanyID='" & gCompanyID & "' AND SubCategoryID='" & sSubCategory & "' AND FiscalYear='" & gCurrentYear & "' AND FiscalMonth='" & sFiscalMonth & "'")
                            End If

                        Case 2
                            If inform.chkAll.Checked = True Or inform.chkNonQualiHistoricalAdj.Checked = True Then
                                lds.Dispose()
                                lds = gf_ExecuteDataset("UPDATE M_QualifyingAndNon_Main SET HistoricalAdjustment='" & dNonQualiACHistoricalAdj & "' WHERE DataType='NONQUALIFYING' AND CodeType='AP' AND CompanyID='" & gCompanyID & "' AND SubCategoryID='" & sSubCategory & "' AND FiscalYear='" & gCurrentYear & "' AND FiscalMonth='" & sFiscalMonth & "'")
                            End If
                            If inform.chkAll.Checked = True Or inform.chkNonQualifyingAdditions.Checked = True Then
                                If dNonQualiACAdditions < 0 Then
                                    dNonQualiACAdditions = dNonQualiACAdditions * -1
                                End If
                                lds.Dispose()
                                lds = gf_ExecuteDataset("UPDATE M_QualifyingAndNon_Main SET Addition='" & dNonQualiACAdditions & "' WHERE DataType='NONQUALIFYING' AND CodeType='AP' AND CompanyID='" & gCompanyID & "' AND SubCategoryID='" & sSubCategory & "' AND FiscalYear='" & gCurrentYear & "' AND FiscalMonth='" & sFiscalMonth & "'")
                            End If
                            prmDisposal.Value = 0

                        Case 3
                            If inform.chkAll.Checked = True Or inform.chkADQualiHistoricalAdj.Checked = True Then
                                lds.Dispose()
                                lds = gf_ExecuteDataset("UPDATE M_QualifyingAndNon_Main SET HistoricalAdjustment='" & dQualiDepHistoricalAdj & "' WHERE DataType='QUALIFYING' AND CodeType='CSR' AND CompanyID='" & gCompanyID & "' AND SubCategoryID='" & sSubCategory & "' AND FiscalYear='" & gCurrentYear & "' AND FiscalMonth='" & sFiscalMonth & "'")
                            End If
                            If inform.chkAll.Checked = True Or inform.chkADQualifyingChrgPeriod.Checked = True Then
                                If dQualiDepAdditions < 0 Then
                                    dQualiDepAdditions = dQualiDepAdditions * -1
                                End If
                                lds.Dispose()
                                lds = gf_ExecuteDataset("UPDATE M_QualifyingAndNon_Main SET Addition='" & dQualiDepAdditions & "' WHERE DataType='QUALIFYING' AND CodeType='CSR' AND CompanyID='" & gCompanyID & "' AND SubCategoryID='" & sSubCategory & "' AND FiscalYear='" & gCurrentYear & "' AND FiscalMonth='" & sFiscalMonth & "'")
                            End If

                        Case 4
                            If inform.chkAll.Checked = True Or inform.chkADNonQualiHistoricalAdj.Checked = True Then
                                lds.Dispose()
                                lds = gf_ExecuteDataset("UPDATE M_QualifyingAndNon_Main SET HistoricalAdjustment='" & dNonQualiDepHistoricalAdj & "' WHERE DataType='NONQUALIFYING' AND CodeType='CSR' AND CompanyID='" & gCompanyID & "' AND SubCategoryID='" & sSubCategory & "' AND FiscalYear='" & gCurrentYear & "' AND FiscalMonth='" & sFiscalMonth & "'")
                            End If
                            If inform.chkAll.Checked = True Or inform.chkADNonQualifyingChrgPeriod.Checked = True Then
                                If dNonQualiDepAdditions < 0 Then
                                    dNonQualiDepAdditions = dNonQualiDepAdditions * -1
                                End If
                                lds.Dispose()
                                lds = gf_ExecuteDataset("UPDATE M_QualifyingAndNon_Main SET Addition='" & dNonQualiDepAdditions & "' WHERE DataType='NONQUALIFYING' AND CodeType='CSR' AND CompanyID='" & gCompanyID & "' AND SubCategoryID='" & sSubCategory & "' AND FiscalYear='" & gCurrentYear & "' AND FiscalMonth='" & sFiscalMonth & "'")
                            End If

                    End Select
                Next

            Else
                ' No rows exist yet for this month, so Finproc_M_QualifyingAndNon_MainInsert is
                ' called once per DataType/CodeType pair, four calls in all, with Disposal always
                ' 0.
                lstrProcessName = "Finproc_M_QualifyingAndNon_MainInsert"



                prmCompanyId.Value = gCompanyID
                prmFiscalYear.Value = gCurrentYear
                prmFiscalMonth.Value = sFiscalMonth
                prmSubCatergoryID.Value = Trim(sSubCategory)
                ' Uses the same "1" to FINTYPE2 and "2" to FINTYPE3 mapping as the category
                ' methods.
                If sTypeOfFinance = "1" Then
                    prmFinanceType.Value = "FINTYPE2"
                ElseIf sTypeOfFinance = "2" Then
                    prmFinanceType.Value = "FINTYPE3"
                End If

                For lintI = 1 To 4
                    ' The parameter objects are shared by all four calls. Resetting to 0 each pass
                    ' makes an unticked field insert 0 instead of the value left over from the
                    ' previous pair.
                    prmHistoricalAdjustment.Value = 0
                    prmAddition.Value = 0
                    Select Case lintI
                        Case 1
                            prmDataType.Value = "QUALIFYING"
                            prmCodeType.Value = "AP"
                            If inform.chkAll.Checked = True Or inform.chkQualiHistoricalAdj.Checked = True Then

                                prmHistoricalAdjustment.Value = dQualiACHistoricalAdj
                            End If
                            If inform.chkAll.Checked = True Or inform.chkQualAdditions.Checked = True Then
                                If dQualiACAdditions < 0 Then
                                    dQualiACAdditions = dQualiACAdditions * -1
                                End If
                                prmAddition.Value = dQualiACAdditions
                            End If
                            prmDisposal.Value = 0
                        Case 2
                            prmDataType.Value = "NONQUALIFYING"
                            prmCodeType.Value = "AP"
                            If inform.chkAll.Checked = True Or inform.chkNonQualiHistoricalAdj.Checked = True Then
                                prmHistoricalAdjustment.Value = dNonQualiACHistoricalAdj
                            End If
                            If inform.chkAll.Checked = True Or inform.chkNonQualifyingAdditions.Checked = True Then
                                If dNonQualiACAdditions < 0 Then
                                    dNonQualiACAdditions = dNonQualiACAdditions * -1
                                End If
                                prmAddition.Value = dNonQualiACAdditions
                            End If
                            prmDisposal.Value = 0
                        Case 3
                            prmDataType.Value = "QUALIFYING"
                            prmCodeType.Value = "CSR"
                            If inform.chkAll.Checked = True Or inform.chkADQualiHistoricalAdj.Checked = True Then
                                prmHistoricalAdjustment.Value = dQualiDepHistoricalAdj
                            End If
                            If inform.chkAll.Checked = True Or inform.chkADQualifyingChrgPeriod.Checked = True Then
                                If dQualiDepAdditions < 0 Then
                                    dQualiDepAdditions = dQualiDepAdditions * -1
                                End If
                                prmAddition.Value = dQualiDepAdditions
                            End If
                            prmDisposal.Value = 0

                        Case 4
                            prmDataType.Value = "NONQUALIFYING"
                            prmCodeType.Value = "CSR"
                            If inform.chkAll.Checked = True Or inform.chkADNonQualiHistoricalAdj.Checked = True Then
                                prmHistoricalAdjustment.Value = dNonQualiDepHistoricalAdj
                            End If
                            If inform.chkAll.Checked = True Or inform.chkADNonQualifyingChrgPeriod.Checked = True Then
                                If dNonQualiDepAdditions < 0 Then
                                    dNonQualiDepAdditions = dNonQualiDepAdditions * -1
                                End If
                                prmAddition.Value = dNonQualiDepAdditions
                            End If
                            prmDisposal.Value = 0

                    End Select
                    ' The trailing Nothing is passed as an extra parameter argument after
                    ' FinanceType.
                    gf_ExecuteStoredProcedure(CommandType.StoredProcedure, lstrProcessName, _
                     prmCompanyId, prmFiscalYear, prmFiscalMonth, prmSubCatergoryID _
                    , prmDataType, prmCodeType, prmHistoricalAdjustment, prmAddition _
                    , prmDisposal, prmFinanceType, Nothing)
                Next

            End If
            Pf_InsertQualiAndNonRecord = True

        Catch ex As Exception
            Pf_InsertQualiAndNonRecord = False
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Function

    ''' <summary>
    ''' Checks the whole sheet before anything is written and stops at the first problem, showing
    ''' one message and returning False. Checks run in a fixed order for each row: header, required
    ''' columns, lengths, financing type, numeric ranges, threshold rules, sign rules, then
    ''' IsNumeric. An empty sheet passes, because only the first block runs outside the row loop.
    ''' </summary>
    Private Function pf_ImportQualiAndNonRecordValidation(ByRef lExcelDataset As DataSet, ByRef inform As T_ImportQualifyingAndNon) As Boolean
        Dim lintI As Integer
        Try
            Pf_ImportQualiAndNonRecordValidation = True
            '/%/ checks if user select atleast one fields to impport if not show error msg

            If inform.chkAll.Checked = False Then
                ' Without chkAll, at least one of the ten field checkboxes must be ticked;
                ' otherwise the import has nothing to store.
                If Not inform.chkADNonQualifyingChrgPeriod.Checked And Not inform.chkADNonQualiHistoricalAdj.Checked And Not inform.chkADQualifyingChrgPeriod.Checked And Not inform.chkADQualiHistoricalAdj.Checked And Not inform.chkNonQualifyingAdditions.Checked And Not inform.chkNonQualiHistoricalAdj.Checked And Not inform.chkQualAdditions.Checked And Not inform.chkQualiHistoricalAdj.Checked And Not inform.chkDepreciationPercentage.Checked And Not inform.chkThreshold.Checked Then
                    gclsError.gf_ErrorHandler("InvalidImportFieldsSelection", MessageBoxButtons.OK, MessageBoxIcon.Error, True)
                    Pf_ImportQualiAndNonRecordValidation = False
                    Exit Function
                End If
            End If

            inform.ProgressBar.Value = 0
            Dim ldtb As DataTable = lExcelDataset.Tables(0)
            ' Validation adds 1 per row, so it fills half of this maximum; the import later resets
            ' the bar and fills it fully.
            inform.ProgressBar.Maximum = ldtb.Rows.Count * 2
            For lintI = 0 To ldtb.Rows.Count - 1
                ' The third column's heading must read Type of Financing. This identifies the file
                ' layout. The check repeats for each row, so a file with no data rows is never
                ' checked.
                If Not ldtb.Columns(2).Caption = "Type of Financing" Then
                    gclsError.gf_ErrorHandler("InvalidFile", MessageBoxButtons.OK, MessageBoxIcon.Error, True)
                    pf_ImportQualiAndNonRecordValidation = False
                    Exit Function
                End If

                ' Main category, sub-category and financing type are required. IsDBStrNull turns
                ' an empty cell into "", which has length 0.
                If IsDBStrNull(ldtb.Rows(lintI).Item(0)).Length <= 0 Then
                    gclsError.gf_ErrorHandler("InvalidMainCatBlank", MessageBoxButtons.OK, MessageBoxIcon.Error, True)
                    pf_ImportQualiAndNonRecordValidation = False
                    Exit Function
                End If


                If IsDBStrNull(ldtb.Rows(lintI).Item(1)).Length <= 0 Then
                    gclsError.gf_ErrorHandler("InvalidSubCatBlank", MessageBoxButtons.OK, MessageBoxIcon.Error, True)
                    pf_ImportQualiAndNonRecordValidation = False
                    Exit Function
                End If

                If IsDBStrNull(ldtb.Rows(lintI).Item(2)).Length <= 0 Then
                    gclsError.gf_ErrorHandler("InvalidFinTypeBlank", MessageBoxButtons.OK, MessageBoxIcon.Error, True)
                    pf_ImportQualiAndNonRecordValidation = False
                    Exit Function
                End If

                ' Main and sub-category descriptions may have at most 40 characters; exactly 40
                ' passes.
                If IsDBStrNull(ldtb.Rows(lintI).Item(0)).Length > 40 Then
                    gclsError.gf_ErrorHandler("InvalidImportMainCatLen", MessageBoxButtons.OK, MessageBoxIcon.Error, True)
                    pf_ImportQualiAndNonRecordValidation = False
                    Exit Function
                End If

                If IsDBStrNull(ldtb.Rows(lintI).Item(1)).Length > 40 Then
                    gclsError.gf_ErrorHandler("InvalidImportSubCatLen", MessageBoxButtons.OK, MessageBoxIcon.Error, True)
                    pf_ImportQualiAndNonRecordValidation = False
                    Exit Function
                End If

                ' The financing type is trimmed first, so " 1 " is accepted, but 1.0 or 3 is not.
                If IsDBStrNull(Trim(ldtb.Rows(lintI).Item(2))) <> "1" And IsDBStrNull(Trim(ldtb.Rows(lintI).Item(2))) <> "2" Then
                    gclsError.gf_ErrorHandler("InvalidImportedFinType", MessageBoxButtons.OK, MessageBoxIcon.Error, True)
                    pf_ImportQualiAndNonRecordValidation = False
                    Exit Function
                End If

                If IsDBStrNull(ldtb.Rows(lintI).Item(3)) <> "" Then
                    ' The comparison converts the cell text to a number. The depreciation
                    ' percentage must lie from 0 to 100 inclusive, so 100 passes and 100.5 fails.
                    ' Row numbers in messages add 2 to the zero-based index: one for the heading
                    ' row and one because sheet rows count from 1, so index 0 is reported as row
                    ' 2.
                    If IsDBStrNull(ldtb.Rows(lintI).Item(3)) > 100 Then
                        gclsError.gf_ErrorHandler("Invalid Value,Please enter value less than or equal to 100, " & vbCrLf & "at row " & lintI + 2 & " in Depreciation Rate (%)", MessageBoxButtons.OK, MessageBoxIcon.Error, False)
                        pf_ImportQualiAndNonRecordValidation = False
                        Exit Function
                    ElseIf IsDBStrNull(ldtb.Rows(lintI).Item(3)) < 0 Then
                        gclsError.gf_ErrorHandler("Invalid Value,Not allow negative, " & vbCrLf & "at row " & lintI + 2 & " in Depreciation Rate (%)", MessageBoxButtons.OK, MessageBoxIcon.Error, False)
                        pf_ImportQualiAndNonRecordValidation = False
                        Exit Function
                    End If
                End If

                If IsDBStrNull(ldtb.Rows(lintI).Item(4)) <> "" Then
                    ' Column 4 allows 0 up to and including 10,000,000,000,000. Column 5 below
                    ' must be greater than 0, so a zero in column 5 is rejected while a zero in
                    ' column 4 is allowed.
                    If IsDBStrNull(ldtb.Rows(lintI).Item(4)) > 10000000000000 Then
                        gclsError.gf_ErrorHandler("Invalid Value,Please enter value less than 13 digits, " & vbCrLf & "at row " & lintI + 2 & " in At Depreciation Rate (1)", MessageBoxButtons.OK, MessageBoxIcon.Error, False)
                        pf_ImportQualiAndNonRecordValidation = False
                        Exit Function
                    ElseIf IsDBStrNull(ldtb.Rows(lintI).Item(4)) < 0 Then
                        gclsError.gf_ErrorHandler("Invalid Value,not allow negative, " & vbCrLf & "at row " & lintI + 2 & " in Depreciation Rate (1)", MessageBoxButtons.OK, MessageBoxIcon.Error, False)
                        pf_ImportQualiAndNonRecordValidation = False
                        Exit Function
                    End If
                End If

                If IsDBStrNull(ldtb.Rows(lintI).Item(5)) <> "" Then
                    If IsDBStrNull(ldtb.Rows(lintI).Item(5)) > 10000000000000 Then
                        gclsError.gf_ErrorHandler("Invalid Value,Please enter value less than 13 digits, " & vbCrLf & "at row " & lintI + 2 & " in Depreciation Rate (2)", MessageBoxButtons.OK, MessageBoxIcon.Error, False)
                        pf_ImportQualiAndNonRecordValidation = False
                        Exit Function
                    ElseIf IsDBStrNull(ldtb.Rows(lintI).Item(5)) <= 0 Then
                        gclsError.gf_ErrorHandler("Invalid Value,Please enter value greater than 0, " & vbCrLf & "at row " & lintI + 2 & " in Depreciation Rate (2)", MessageBoxButtons.OK, MessageBoxIcon.Error, False)
                        pf_ImportQualiAndNonRecordValidation = False
                        Exit Function
                    End If
                End If

                ' A threshold amount needs at least one of the two Y flags in columns 7 and 8. The
                ' amount must be above 0 and below 10,000,000,000,000; that exact value is
                ' rejected.
                If IsDBStrNull(ldtb.Rows(lintI).Item(6)) <> "" Then
                    If IsDBStrNull(ldtb.Rows(lintI).Item(7)) = "" And IsDBStrNull(ldtb.Rows(lintI).Item(8)) = "" Then
                        gclsError.gf_ErrorHandler("Invalid Value,Please enter either 'Use threshold for depreciation' or " & vbCrLf & " 'Restrict balance carry forward by threshold' as Y, " & vbCrLf & "at row " & lintI + 2 & " in Threshold Amount", MessageBoxButtons.OK, MessageBoxIcon.Error, False)
                        pf_ImportQualiAndNonRecordValidation = False
                        Exit Function
                    End If
                    If IsDBStrNull(ldtb.Rows(lintI).Item(6)) >= 10000000000000 Then
                        gclsError.gf_ErrorHandler("Invalid Value,Please enter value less than 13 digits, " & vbCrLf & "at row " & lintI + 2 & " in Threshold Amount", MessageBoxButtons.OK, MessageBoxIcon.Error, False)
                        pf_ImportQualiAndNonRecordValidation = False
                        Exit Function
                    ElseIf IsDBStrNull(ldtb.Rows(lintI).Item(6)) <= 0 Then
                        gclsError.gf_ErrorHandler("Invalid Value,Please enter value greater than 0, " & vbCrLf & "at row " & lintI + 2 & " in Threshold Amount", MessageBoxButtons.OK, MessageBoxIcon.Error, False)
                        pf_ImportQualiAndNonRecordValidation = False
                        Exit Function
                    End If
                End If

                ' A flag cell may only be blank or Y/y after trimming. Later code treats any
                ' non-blank flag as Yes and relies on this.
                If IsDBStrNull(ldtb.Rows(lintI).Item(7)) <> "" Then
                    If IsDBStrNull(Trim(ldtb.Rows(lintI).Item(7))) <> "Y" And IsDBStrNull(Trim(ldtb.Rows(lintI).Item(7))) <> "y" Then
                        gclsError.gf_ErrorHandler("Invalid Value,Please enter Y represent 'Yes' or blank represent 'No', " & vbCrLf & "at row " & lintI + 2 & " in Use threshold for depreciation", MessageBoxButtons.OK, MessageBoxIcon.Error, False)
                        pf_ImportQualiAndNonRecordValidation = False
                        Exit Function
                    End If
                End If

                If IsDBStrNull(ldtb.Rows(lintI).Item(8)) <> "" Then
                    If IsDBStrNull(Trim(ldtb.Rows(lintI).Item(8))) <> "Y" And IsDBStrNull(Trim(ldtb.Rows(lintI).Item(8))) <> "y" Then
                        gclsError.gf_ErrorHandler("Invalid Value,Please enter Y represent 'Yes' or blank represent 'No', " & vbCrLf & "at row " & lintI + 2 & " in Restrict balance carry forward by threshold", MessageBoxButtons.OK, MessageBoxIcon.Error, False)
                        pf_ImportQualiAndNonRecordValidation = False
                        Exit Function
                    End If
                    ' A restrict-carry-forward flag requires a threshold amount, because the
                    ' import's threshold check compares against column 6.
                    If IsDBStrNull(ldtb.Rows(lintI).Item(6)) = "" Then
                        gclsError.gf_ErrorHandler("Invalid Value,Please enter value greater than 0, " & vbCrLf & "at row " & lintI + 2 & " in Threshold Amount", MessageBoxButtons.OK, MessageBoxIcon.Error, False)
                        pf_ImportQualiAndNonRecordValidation = False
                        Exit Function
                    End If

                End If
               

                ' Columns 10, 11, 16 and 17 only get an upper bound of below 10,000,000,000,000,
                ' so negative historical adjustments are accepted.
                If IsDBStrNull(ldtb.Rows(lintI).Item(10)) <> "" Then
                    If IsDBStrNull(ldtb.Rows(lintI).Item(10)) >= 10000000000000 Then
                        gclsError.gf_ErrorHandler("Invalid Value,Please enter value less than 13 digits, " & vbCrLf & "at row " & lintI + 2 & " in At Cost/Valuation-Historical Adjustemnt(Qualifying)", MessageBoxButtons.OK, MessageBoxIcon.Error, False)
                        pf_ImportQualiAndNonRecordValidation = False
                        Exit Function
                    End If

                End If

                If IsDBStrNull(ldtb.Rows(lintI).Item(11)) <> "" Then
                    If IsDBStrNull(ldtb.Rows(lintI).Item(11)) >= 10000000000000 Then
                        gclsError.gf_ErrorHandler("Invalid Value,Please enter value less than 13 digits, " & vbCrLf & "at row " & lintI + 2 & " in At Cost/Valuation-Historical Adjustemnt(Non-Qualifying)", MessageBoxButtons.OK, MessageBoxIcon.Error, False)
                        pf_ImportQualiAndNonRecordValidation = False
                        Exit Function
                    End If
                End If

                If IsDBStrNull(ldtb.Rows(lintI).Item(13)) <> "" Then
                    If IsDBStrNull(ldtb.Rows(lintI).Item(13)) >= 10000000000000 Then
                        gclsError.gf_ErrorHandler("Invalid Value,Please enter value less than 13 digits, " & vbCrLf & "at row " & lintI + 2 & " in At Cost/Valuation - Additions (Qualifying)", MessageBoxButtons.OK, MessageBoxIcon.Error, False)
                        pf_ImportQualiAndNonRecordValidation = False
                        Exit Function
                    End If
                End If

                If IsDBStrNull(ldtb.Rows(lintI).Item(14)) <> "" Then
                    If IsDBStrNull(ldtb.Rows(lintI).Item(14)) >= 10000000000000 Then
                        gclsError.gf_ErrorHandler("Invalid Value,Please enter value less than 13 digits, " & vbCrLf & "at row " & lintI + 2 & " in At Cost/Valuation - Additions (Non-Qualifying)", MessageBoxButtons.OK, MessageBoxIcon.Error, False)
                        pf_ImportQualiAndNonRecordValidation = False
                        Exit Function
                    End If
                End If

                If IsDBStrNull(ldtb.Rows(lintI).Item(16)) <> "" Then
                    If IsDBStrNull(ldtb.Rows(lintI).Item(16)) >= 10000000000000 Then
                        gclsError.gf_ErrorHandler("Invalid Value,Please enter value less than 13 digits, " & vbCrLf & "at row " & lintI + 2 & " in Acc Depreciation-Historical Adjustment(Qualifying)", MessageBoxButtons.OK, MessageBoxIcon.Error, False)
                        pf_ImportQualiAndNonRecordValidation = False
                        Exit Function
                    End If
                End If

                If IsDBStrNull(ldtb.Rows(lintI).Item(17)) <> "" Then
                    If IsDBStrNull(ldtb.Rows(lintI).Item(17)) >= 10000000000000 Then
                        gclsError.gf_ErrorHandler("Invalid Value,Please enter value less than 13 digits, " & vbCrLf & "at row " & lintI + 2 & " in Acc Depreciation-Historical Adjustment(Non-Qualifying)", MessageBoxButtons.OK, MessageBoxIcon.Error, False)
                        pf_ImportQualiAndNonRecordValidation = False
                        Exit Function
                    End If
                End If

                If IsDBStrNull(ldtb.Rows(lintI).Item(19)) <> "" Then
                    If IsDBStrNull(ldtb.Rows(lintI).Item(19)) >= 10000000000000 Then
                        gclsError.gf_ErrorHandler("Invalid Value,Please enter value less than 13 digits, " & vbCrLf & "at row " & lintI + 2 & " in Acc Depreciation-Additions (Qualifying)", MessageBoxButtons.OK, MessageBoxIcon.Error, False)
                        pf_ImportQualiAndNonRecordValidation = False
                        Exit Function
                    End If
                End If

                If IsDBStrNull(ldtb.Rows(lintI).Item(20)) <> "" Then
                    If IsDBStrNull(ldtb.Rows(lintI).Item(20)) >= 10000000000000 Then
                        gclsError.gf_ErrorHandler("Invalid Value,Please enter value less than 13 digits, " & vbCrLf & "at row " & lintI + 2 & " in Acc Depreciation-Additions (Non-Qualifying)", MessageBoxButtons.OK, MessageBoxIcon.Error, False)
                        pf_ImportQualiAndNonRecordValidation = False
                        Exit Function
                    End If
                End If

                ' Additions in columns 13, 14, 19 and 20 must not be negative. This is checked
                ' after the upper bound, so 9,999,999,999,999 passes both checks and -1 fails
                ' here.
                If IsDBStrNull(ldtb.Rows(lintI).Item(13)) <> "" Then
                    If IsDBStrNull(ldtb.Rows(lintI).Item(13)) < 0 Then
                        gclsError.gf_ErrorHandler("Value not allow negative, at row " & lintI + 2 & vbCrLf & "in At Cost/Valuation - Additions (Qualifying) ", MessageBoxButtons.OK, MessageBoxIcon.Error, False)
                        pf_ImportQualiAndNonRecordValidation = False
                        Exit Function
                    End If
                End If

                If IsDBStrNull(ldtb.Rows(lintI).Item(14)) <> "" Then
                    If IsDBStrNull(ldtb.Rows(lintI).Item(14)) < 0 Then
                        gclsError.gf_ErrorHandler("Value not allow negative, at row " & lintI + 2 & vbCrLf & "in At Cost/Valuation - Additions (Non-Qualifying)", MessageBoxButtons.OK, MessageBoxIcon.Error, False)
                        pf_ImportQualiAndNonRecordValidation = False
                        Exit Function
                    End If
                End If

                If IsDBStrNull(ldtb.Rows(lintI).Item(19)) <> "" Then
                    If IsDBStrNull(ldtb.Rows(lintI).Item(19)) < 0 Then
                        gclsError.gf_ErrorHandler("Value not allow negative, at row " & lintI + 2 & vbCrLf & "in Acc Depreciation-Additions (Qualifying)", MessageBoxButtons.OK, MessageBoxIcon.Error, False)
                        pf_ImportQualiAndNonRecordValidation = False
                        Exit Function
                    End If
                End If

                If IsDBStrNull(ldtb.Rows(lintI).Item(20)) <> "" Then
                    If IsDBStrNull(ldtb.Rows(lintI).Item(20)) < 0 Then
                        gclsError.gf_ErrorHandler("Value not allow negative, at row " & lintI + 2 & vbCrLf & "in Acc Depreciation-Additions (Non-Qualifying)", MessageBoxButtons.OK, MessageBoxIcon.Error, False)
                        pf_ImportQualiAndNonRecordValidation = False
                        Exit Function
                    End If
                End If

                ' The IsNumeric checks come last. A non-numeric value in a column already compared
                ' against a number above fails at that comparison instead; the exception lands in
                ' the Catch block, which also returns False.
                If IsDBStrNull(ldtb.Rows(lintI).Item(3)).Length > 0 Then
                    If Not IsNumeric(ldtb.Rows(lintI).Item(3)) Then
                        gclsError.gf_ErrorHandler("InvalidNumberOnly", MessageBoxButtons.OK, MessageBoxIcon.Error, True)
                        pf_ImportQualiAndNonRecordValidation = False
                        Exit Function
                    End If
                End If

                If IsDBStrNull(ldtb.Rows(lintI).Item(4)).Length > 0 Then
                    If Not IsNumeric(ldtb.Rows(lintI).Item(4)) Then
                        gclsError.gf_ErrorHandler("InvalidNumberOnly", MessageBoxButtons.OK, MessageBoxIcon.Error, True)
                        pf_ImportQualiAndNonRecordValidation = False
                        Exit Function
                    End If
                End If

                If IsDBStrNull(ldtb.Rows(lintI).Item(5)).Length > 0 Then
                    If Not IsNumeric(ldtb.Rows(lintI).Item(5)) Then
                        gclsError.gf_ErrorHandler("InvalidNumberOnly", MessageBoxButtons.OK, MessageBoxIcon.Error, True)
                        pf_ImportQualiAndNonRecordValidation = False
                        Exit Function
                    End If
                End If

                If IsDBStrNull(ldtb.Rows(lintI).Item(6)).Length > 0 Then
                    If Not IsNumeric(ldtb.Rows(lintI).Item(6)) Then
                        gclsError.gf_ErrorHandler("InvalidNumberOnly", MessageBoxButtons.OK, MessageBoxIcon.Error, True)
                        pf_ImportQualiAndNonRecordValidation = False
                        Exit Function
                    End If
                End If

                If IsDBStrNull(ldtb.Rows(lintI).Item(10)).Length > 0 Then
                    If Not IsNumeric(ldtb.Rows(lintI).Item(10)) Then
                        gclsError.gf_ErrorHandler("InvalidNumberOnly", MessageBoxButtons.OK, MessageBoxIcon.Error, True)
                        pf_ImportQualiAndNonRecordValidation = False
                        Exit Function
                    End If
                End If

                If IsDBStrNull(ldtb.Rows(lintI).Item(11)).Length > 0 Then
                    If Not IsNumeric(ldtb.Rows(lintI).Item(11)) Then
                        gclsError.gf_ErrorHandler("InvalidNumberOnly", MessageBoxButtons.OK, MessageBoxIcon.Error, True)
                        pf_ImportQualiAndNonRecordValidation = False
                        Exit Function
                    End If
                End If

                If IsDBStrNull(ldtb.Rows(lintI).Item(13)).Length > 0 Then
                    If Not IsNumeric(ldtb.Rows(lintI).Item(13)) Then
                        gclsError.gf_ErrorHandler("InvalidNumberOnly", MessageBoxButtons.OK, MessageBoxIcon.Error, True)
                        pf_ImportQualiAndNonRecordValidation = False
                        Exit Function
                    End If
                End If

                If IsDBStrNull(ldtb.Rows(lintI).Item(14)).Length > 0 Then
                    If Not IsNumeric(ldtb.Rows(lintI).Item(14)) Then
                        gclsError.gf_ErrorHandler("InvalidNumberOnly", MessageBoxButtons.OK, MessageBoxIcon.Error, True)
                        pf_ImportQualiAndNonRecordValidation = False
                        Exit Function
                    End If
                End If

                If IsDBStrNull(ldtb.Rows(lintI).Item(16)).Length > 0 Then
                    If Not IsNumeric(ldtb.Rows(lintI).Item(16)) Then
                        gclsError.gf_ErrorHandler("InvalidNumberOnly", MessageBoxButtons.OK, MessageBoxIcon.Error, True)
                        pf_ImportQualiAndNonRecordValidation = False
                        Exit Function
                    End If
                End If

                If IsDBStrNull(ldtb.Rows(lintI).Item(17)).Length > 0 Then
                    If Not IsNumeric(ldtb.Rows(lintI).Item(17)) Then
                        gclsError.gf_ErrorHandler("InvalidNumberOnly", MessageBoxButtons.OK, MessageBoxIcon.Error, True)
                        pf_ImportQualiAndNonRecordValidation = False
                        Exit Function
                    End If
                End If

                If IsDBStrNull(ldtb.Rows(lintI).Item(19)).Length > 0 Then
                    If Not IsNumeric(ldtb.Rows(lintI).Item(19)) Then
                        gclsError.gf_ErrorHandler("InvalidNumberOnly", MessageBoxButtons.OK, MessageBoxIcon.Error, True)
                        pf_ImportQualiAndNonRecordValidation = False
                        Exit Function
                    End If
                End If

                If IsDBStrNull(ldtb.Rows(lintI).Item(20)).Length > 0 Then
                    If Not IsNumeric(ldtb.Rows(lintI).Item(20)) Then
                        gclsError.gf_ErrorHandler("InvalidNumberOnly", MessageBoxButtons.OK, MessageBoxIcon.Error, True)
                        pf_ImportQualiAndNonRecordValidation = False
                        Exit Function
                    End If
                End If

                inform.ProgressBar.Increment(1)
            Next
            ldtb = Nothing

        Catch ex As Exception
            Pf_ImportQualiAndNonRecordValidation = False
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Function
    ''' <summary>
    ''' Checks whether importing this row would push the qualifying CSR balance carried forward
    ''' above Treshold. It returns False with a row-numbered message when it would. The projected
    ''' balance is built from the previous year's month-99 totals and transfers, this year's totals
    ''' and transfers up to the month from retrieveMaxPeriod(""), and the incoming values replacing
    ''' the ones already stored for FiscalMonth.
    ''' </summary>
    Private Function pf_CalculateCF(ByRef sSubCategoryId As String, ByRef sCategoryId As String, ByVal FiscalYear As String, ByVal FiscalMonth As String, ByVal HisAdj As Double, ByVal Additons As Double, ByVal Treshold As Double, ByVal i As Integer, ByRef inform As T_ImportQualifyingAndNon) As Boolean
        Dim lds As DataSet
        Dim lintI As Integer
        Dim dblAddition As Double
        Dim dblHistoricalAdjustment As Double
        Dim strPreviousYear As String
        Dim sqlstr As String
        Dim dblBalanceBf As Double
        Dim dblDisposal As Double
        Dim dblClosingBalance As Double
        Try
            Pf_CalculateCF = True
            ' strPreviousYear selects the previous year's month-99 rows below. lintI is the upper
            ' month bound for this year's sums.
            strPreviousYear = retrievePreviousFinancialYear()
            lintI = retrieveMaxPeriod("")
            ' Reads the historical adjustment and addition already stored for the target month.
            ' They are subtracted later because the sheet values will replace them, so they must
            ' not be counted twice.
            sqlstr = "SELECT ISNULL(HistoricalAdjustment,0) as HistoricalAdjustment, ISNULL(Addition,0) as Addition FROM Select_QualifyingandNon WHERE DataType ='QUALIFYING' AND CodeType='CSR' AND FiscalYear ='" & FiscalYear & "' AND CompanyID='" & gCompanyID & "' AND SubCategoryID='" & sSubCategoryId & "' AND FiscalMonth='" & FiscalMonth & "' "
            lds = gf_ExecuteDataset(sqlstr)
            If lds.Tables(0).Rows.Count > 0 Then
                ' With chkAll, or both qualifying CSR boxes ticked, both stored values are
                ' replaced. If only the historical box is ticked, the addition is neither removed
                ' nor added, so the stored addition stays in the balance. The reverse applies when
                ' only the additions box is ticked. Without a stored row, both stored values stay
                ' 0.
                If inform.chkAll.Checked = True Or (inform.chkADQualiHistoricalAdj.Checked = True And inform.chkADQualifyingChrgPeriod.Checked = True) Then
                    dblHistoricalAdjustment = lds.Tables(0).Rows(0).Item("HistoricalAdjustment")
                    dblAddition = lds.Tables(0).Rows(0).Item("Addition")
                ElseIf inform.chkADQualiHistoricalAdj.Checked = True And inform.chkADQualifyingChrgPeriod.Checked = False Then
                    dblHistoricalAdjustment = lds.Tables(0).Rows(0).Item("HistoricalAdjustment")
                    dblAddition = 0
                    Additons = 0
                ElseIf inform.chkADQualifyingChrgPeriod.Checked = True And inform.chkADQualiHistoricalAdj.Checked = False Then
                    dblAddition = lds.Tables(0).Rows(0).Item("Addition")
                    dblHistoricalAdjustment = 0
                    HisAdj = 0
                End If

            End If
            lds.Dispose()
            ' Transfers out of this sub-category this year, up to month lintI, are summed and
            ' negated.
            sqlstr = "SELECT (ISNULL(SUM(Amount),0) * -1)  as Trans1 FROM M_QualifyingAndNon_Details WHERE CompanyID='" & gCompanyID & "' AND FromSubCategoryID='" & sSubCategoryId & "' AND FiscalYear='" & FiscalYear & "' AND FiscalMonth <='" & lintI & "' AND FromType ='QUALIFYING' AND CodeType='CSR' "
            lds = gf_ExecuteDataset(sqlstr)
            If lds.Tables(0).Rows.Count > 0 Then dblDisposal = lds.Tables(0).Rows(0).Item("Trans1")
            lds.Dispose()

            ' Transfers into this sub-category over the same months are added to the same running
            ' figure, so dblDisposal holds the net transfer.
            sqlstr = "SELECT ISNULL(SUM(Amount),0) as Amount FROM M_QualifyingAndNon_Details WHERE CompanyID='" & gCompanyID & "' AND ToSubCategoryID='" & sSubCategoryId & "' AND FiscalYear='" & FiscalYear & "' AND FiscalMonth <='" & lintI & "' AND ToType ='QUALIFYING' AND CodeType='CSR' "
            lds = gf_ExecuteDataset(sqlstr)
            If lds.Tables(0).Rows.Count > 0 Then dblDisposal += lds.Tables(0).Rows(0).Item("Amount")
            lds.Dispose()


            ' Opening balance: addition plus historical adjustment minus disposal from the
            ' previous year's month-99 rows.
            sqlstr = "SELECT (ISNULL(SUM(Addition)  + SUM(HistoricalAdjustment) - SUM(Disposal),0)) as BF1 FROM Select_QualifyingandNon WHERE (FiscalYear='" & strPreviousYear & "' AND CAST(FiscalMonth AS int) ='99') AND  SubCategoryID='" & sSubCategoryId & "' AND CompanyID='" & gCompanyID & "' AND  DataType ='QUALIFYING' AND CodeType='CSR'"
            lds = gf_ExecuteDataset(sqlstr)
            If lds.Tables(0).Rows.Count > 0 Then dblBalanceBf = lds.Tables(0).Rows(0).Item("BF1")
            lds.Dispose()

            ' Adds this year's activity for every month up to lintI. This includes the target
            ' month's stored values, which the final formula then takes out again.
            sqlstr = "SELECT (ISNULL(SUM(Addition)  + SUM(HistoricalAdjustment) - SUM(Disposal),0)) as BF2 FROM Select_QualifyingandNon WHERE (FiscalYear='" & FiscalYear & "' AND CAST(FiscalMonth AS int) <='" & lintI & "') AND  SubCategoryID='" & sSubCategoryId & "' AND CompanyID='" & gCompanyID & "' AND  DataType ='QUALIFYING' AND CodeType='CSR'"
            lds = gf_ExecuteDataset(sqlstr)
            If lds.Tables(0).Rows.Count > 0 Then dblBalanceBf += lds.Tables(0).Rows(0).Item("BF2")
            lds.Dispose()

            ' The previous year's month-99 transfers follow the same sign rule: out of the
            ' sub-category is negative, into it is positive.
            sqlstr = "SELECT (ISNULL(Sum(Amount)* -1,0)) as BF3 FROM M_QualifyingAndNon_Details WHERE (FiscalYear='" & strPreviousYear & "' AND CAST(FiscalMonth AS int) ='99') AND  FromSubCategoryID='" & sSubCategoryId & "' AND CompanyID='" & gCompanyID & "' AND  FromType ='QUALIFYING' AND CodeType='CSR'"
            lds = gf_ExecuteDataset(sqlstr)
            If lds.Tables(0).Rows.Count > 0 Then dblBalanceBf += lds.Tables(0).Rows(0).Item("BF3")
            lds.Dispose()

            sqlstr = "SELECT (ISNULL(Sum(Amount),0)) as BF4 FROM M_QualifyingAndNon_Details WHERE (FiscalYear='" & strPreviousYear & "' AND CAST(FiscalMonth AS int) ='99') AND  ToSubCategoryID='" & sSubCategoryId & "' AND CompanyID='" & gCompanyID & "' AND  ToType ='QUALIFYING' AND CodeType='CSR'"
            lds = gf_ExecuteDataset(sqlstr)
            If lds.Tables(0).Rows.Count > 0 Then dblBalanceBf += lds.Tables(0).Rows(0).Item("BF4")

            ' For example: previous year 1000, this year 500 (including stored hist 100 and
            ' addition 200), net transfers -50, incoming hist 150 and addition 300. That gives -50
            ' + 1500 - 100 - 200 + 150 + 300 = 1600.
            dblClosingBalance = dblDisposal + dblBalanceBf - dblHistoricalAdjustment - dblAddition + HisAdj + Additons
            ' Only a balance strictly above the threshold fails: 1600 against 1500 is rejected,
            ' while exactly 1500 passes.
            If dblClosingBalance > Treshold Then
                Pf_CalculateCF = False
                gclsError.gf_ErrorHandler("Invalid value,import of data at row " & i + 2 & " " & vbCrLf & "will cause that balance carried forward is higher than threshold ", MessageBoxButtons.OK, MessageBoxIcon.Error, False)
            End If
        Catch ex As Exception
            Pf_CalculateCF = False
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Function
    ''' <summary>
    ''' Reads the stored threshold amount and restrict-carry-forward flag for the id passed in,
    ''' which the query matches against SubCategoryId within the company. When no row matches, both
    ''' ByRef outputs keep the values they had on entry. Errors are reported without changing the
    ''' outputs.
    ''' </summary>
    Private Function pf_CalcualteExistingTreshold(ByRef ExistTreshold As Double, ByRef sCategoryId As String, ByRef TresholdCF As Boolean)
        Dim strSQL As String
        Dim lds As DataSet
        Try
            strSQL = "SELECT ThresholdAmount,RestrictCarryForward FROM M_SubCategory where  SubCategoryId='" & sCategoryId & "' and CompanyID='" & gCompanyID & "'"
            lds = gf_ExecuteDataset(strSQL)
            If lds.Tables(0).Rows.Count > 0 Then
                ExistTreshold = lds.Tables(0).Rows(0).Item("ThresholdAmount")
                TresholdCF = lds.Tables(0).Rows(0).Item("RestrictCarryForward")
            End If
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Function

#End Region

End Class
