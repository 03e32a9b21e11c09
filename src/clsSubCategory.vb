' Maintains sub-category records for the current company through one Windows form: it fills the
' form's filter, grid and drop-downs, loads one record into the edit controls, validates the
' edits, and saves or deletes through stored procedures. Reads use SQL text built by concatenation
' with single quotes doubled, while writes pass typed parameters to stored procedures. Before an
' edit is saved or a record deleted, a checking procedure reports through output parameters
' whether other records refer to the sub-category, and that result decides whether the write goes
' ahead. Retrieving a record stores its financing type in a field that a later save compares
' against, so an edit is expected to load the record first.
Option Strict Off
Option Explicit On
Imports System.Windows.forms
Imports FMIP.FMIPGeneral.clsGeneral
Imports FMIP.FMIPGeneral
Imports System.Data.SqlClient


''' <summary>
''' The parameterless overrides of clsData return their type's default value (False or Nothing), so
''' the work is done by the overloads below that take the M_SubCategory form.
''' </summary>
Public Class clsSubCategory
    Inherits clsData
    'Store Type of Financing from database
    Public TypeofFinancing As String

    ''' <summary>
    ''' Kept as a field rather than a local: gf_DeleteRecord and gf_SaveRecord both set it to
    ''' Output, pass it to the checking procedure and then read its Value; zero or less there lets a
    ''' delete go ahead or lets an edit change the financing type.
    ''' </summary>
    Public paramSubCatRet As New SqlClient.SqlParameter("@SubCatRet", SqlDbType.NVarChar, 20)

    Public Overrides Function gf_DeleteRecord() As Boolean
        'Not used
    End Function

    Public Overrides Function gf_IntializeForm() As Boolean
        'Not used
    End Function

    Public Overrides Function gf_RetrieveRecord() As DataSet
        'Not used
    End Function

    Public Overrides Function gf_SaveRecord() As Boolean
        'Not used
    End Function

    Public Overrides Function gf_Validate() As Boolean
        'Not used
    End Function

#Region "Class-Specific Methods"

    'SUB: Intialize Form 
    '   Intialize combobox
    '-------------------------------------------------
    Public Overloads Function gf_IntializeForm(ByRef inForm As M_SubCategory) As Boolean

        ' Fills four controls in turn: the main-category filter, the sub-category grid, the
        ' financing-type list and the main-category list used for editing; any exception stops the
        ' remaining steps and leaves the controls filled so far as they are.
        Dim strSelectSQL As String
        Dim rdsResultset As DataSet

        Try

            'Fill the combobox for Main Category filter
            strSelectSQL = "Select Distinct M_MainCategory.CategoryID, M_MainCategory.Description " _
                    & "From M_MainCategory" _
                    & " INNER JOIN M_SubCategory ON " _
                    & " M_MainCategory.CategoryID = M_SubCategory.CategoryID" _
                    & " Where M_MainCategory.CompanyID ='" & pf_SqlText(gCompanyID) & _
                    "' AND M_SubCategory.CompanyID='" & pf_SqlText(gCompanyID) & "' " & " ORDER BY Description"
            ' The inner join drops main categories without sub-categories, so the filter lists
            ' only categories that have at least one; Distinct keeps a category with several
            ' sub-categories to a single entry.
            rdsResultset = gf_ExecuteDataset(strSelectSQL)
            ' DropDownList stops free typing, so the user can only pick a listed category; column
            ' 1 is shown and column 0 becomes SelectedValue, the same pattern the other two lists
            ' follow.
            inForm.cboMCat.DropDownStyle = ComboBoxStyle.DropDownList
            inForm.cboMCat.DataSource = rdsResultset.Tables(0)
            inForm.cboMCat.DisplayMember = rdsResultset.Tables(0).Columns(1).ToString
            inForm.cboMCat.ValueMember = rdsResultset.Tables(0).Columns(0).ToString
            inForm.cboMCat.Enabled = True
            rdsResultset.Dispose()

            ' call select info for the subcat
            strSelectSQL = "Select M_MainCategory.Description,M_SubCategory.SubCategoryID,M_SubCategory.Description,M_SystemParameter.Description" _
            & " From M_SubCategory" _
            & " INNER JOIN M_MainCategory ON M_MainCategory.CategoryID=M_SubCategory.CategoryID" _
            & " INNER JOIN M_SystemParameter ON M_SystemParameter.ParameterID=M_SubCategory.TypeOfFinancingCode" _
            & " Where M_SubCategory.CompanyID = '" & pf_SqlText(gCompanyID) _
            & "' AND M_MainCategory.CompanyID ='" & pf_SqlText(gCompanyID) _
                           & "' ORDER BY M_MainCategory.Description"

            ' The select returns three columns named Description; the grid code below refers to
            ' them as Description, Description1 and Description2, the names a data adapter gives
            ' repeated columns, so reordering the select list changes which heading lands on which
            ' column.
            rdsResultset = gf_ExecuteDataset(strSelectSQL)

            inForm.dgSubCategory.DataSource = rdsResultset.Tables(0)
            inForm.dgSubCategory.Refresh()
            inForm.dgSubCategory.Columns("Description").HeaderText = "Main Category"
            inForm.dgSubCategory.Columns("Description1").HeaderText = "Description"
            inForm.dgSubCategory.Columns("Description2").HeaderText = "Type Of Financing"

            ' SubCategoryID stays in the grid's data so a selected row can be identified, but it
            ' is hidden from the user.
            inForm.dgSubCategory.Columns("SubCategoryID").Visible = False
            ' to intialise the form by disable the toolbar
            gclsLogin.gf_Login(inForm, "M_SubCategory", gGroupId)
            rdsResultset.Dispose()

            ' Financing types are not filtered by company and are sorted by description
            ' descending, so the list starts with the description that comes last alphabetically.
            rdsResultset = gf_ExecuteDataset("Select ParameterID, Description From M_SystemParameter Where ParameterType = 'FINANCINGTYPE' " _
                         & " ORDER BY Description DESC")
            inForm.cmbTypeofFinancing.DropDownStyle = ComboBoxStyle.DropDownList
            inForm.cmbTypeofFinancing.DataSource = rdsResultset.Tables(0)
            inForm.cmbTypeofFinancing.DisplayMember = rdsResultset.Tables(0).Columns(1).ToString
            inForm.cmbTypeofFinancing.ValueMember = rdsResultset.Tables(0).Columns(0).ToString
            rdsResultset.Dispose()

            ' Unlike the filter list, this one holds every main category of the company, including
            ' those with no sub-category yet, so a new sub-category can be placed under any of
            ' them.
            rdsResultset = gf_ExecuteDataset("Select CategoryID,Description From M_MainCategory Where CompanyID = '" & pf_SqlText(gCompanyID) & "' " _
                         & " ORDER BY Description ")
            inForm.cmbMainCategory.DropDownStyle = ComboBoxStyle.DropDownList
            inForm.cmbMainCategory.DataSource = rdsResultset.Tables(0)
            'name display member
            inForm.cmbMainCategory.DisplayMember = rdsResultset.Tables(0).Columns(1).ToString
            'Data field value member
            inForm.cmbMainCategory.ValueMember = rdsResultset.Tables(0).Columns(0).ToString
            ' Clears error marks left by an earlier validation so the form starts without them.
            mdiMain.ErrorProvider.Clear()
        Catch excep As Exception
            gclsError.gf_ErrorHandler(excep)
        End Try
    End Function

    'SUB: Remove Record
    '   Call SP to remove record
    '-------------------------------------------------
    Public Overloads Function gf_DeleteRecord(ByRef sSubCategoryID As String)

        ' Runs the checking procedure first and calls the delete procedure only when its
        ' @SubCatRet output is zero or less; otherwise a message is shown and nothing is removed.
        ' Only @SubCatRet decides the outcome here.
        Dim paramCompID As New SqlClient.SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
        Dim paramSubCategoryId As New SqlClient.SqlParameter("@SubCategoryID", SqlDbType.NVarChar, 20)
        ''field name for checking
        Dim paramSubCategoryIDField As New SqlClient.SqlParameter("@SubCategoryID", SqlDbType.NVarChar, 20)
        Dim paramFnYear As New SqlClient.SqlParameter("@FiscalYear", SqlDbType.NVarChar, 20)

        Dim paramSubCatRetQAndQ As New SqlClient.SqlParameter("@SubCatRetQANDQ", SqlDbType.NVarChar, 20)
        Dim paramSubCatRetQAndQFromSubCat As New SqlClient.SqlParameter("@SubCatRetQANDQFromSubCat", SqlDbType.NVarChar, 20)
        Dim paramSubCatRetQAndQToSubCat As New SqlClient.SqlParameter("@SubCatRetQANDQToSubCat", SqlDbType.NVarChar, 20)
        Dim paramSubCatRetFinCreditor As New SqlClient.SqlParameter("@SubCatRetFinCreditor", SqlDbType.NVarChar, 20)
        Dim paramSubCatRetBalCharges As New SqlClient.SqlParameter("@SubCatRetBalCharges", SqlDbType.NVarChar, 20)
        Dim paramSubCatRetCADetails As New SqlClient.SqlParameter("@SubCatRetCADetails", SqlDbType.NVarChar, 20)
        Dim paramSubCatRetCAMain As New SqlClient.SqlParameter("@SubCatRetCAMain", SqlDbType.NVarChar, 20)
        Dim paramSubCatRetFinRepayment As New SqlClient.SqlParameter("@SubCatRetFinRepayment", SqlDbType.NVarChar, 20)


        Dim strSPName As String
        Try
            ' call sp to check 
            strSPName = "Finproc_M_SelectExitSubCategory"
            ' Company, fiscal year and sub-category ID are the inputs of the check; every other
            ' parameter passed to it is an output.
            paramCompID.Value = gCompanyID
            paramSubCategoryIDField.Value = sSubCategoryID
            paramFnYear.Value = gCurrentYear
            paramSubCatRet.Direction = ParameterDirection.Output
            paramSubCatRetQAndQ.Direction = ParameterDirection.Output
            paramSubCatRetQAndQFromSubCat.Direction = ParameterDirection.Output
            paramSubCatRetQAndQToSubCat.Direction = ParameterDirection.Output
            paramSubCatRetFinCreditor.Direction = ParameterDirection.Output
            paramSubCatRetBalCharges.Direction = ParameterDirection.Output
            paramSubCatRetCADetails.Direction = ParameterDirection.Output
            paramSubCatRetCAMain.Direction = ParameterDirection.Output
            paramSubCatRetFinRepayment.Direction = ParameterDirection.Output
            gf_ExecuteStoredProcedure(CommandType.StoredProcedure, strSPName, paramCompID _
                                                        , paramFnYear _
                                                        , paramSubCategoryIDField _
                                                        , paramSubCatRet _
                                                        , paramSubCatRetQAndQ _
                                                        , paramSubCatRetQAndQFromSubCat _
                                                        , paramSubCatRetQAndQToSubCat _
                                                        , paramSubCatRetFinCreditor _
                                                        , paramSubCatRetBalCharges _
                                                        , paramSubCatRetCADetails _
                                                        , paramSubCatRetCAMain _
                                                        , paramSubCatRetFinRepayment)
            'check para if not exist then delete subcategory
            If paramSubCatRet.Value <= 0 Then
                'delete subcate
                strSPName = "Finproc_M_SubCategoryDelete"
                ' The delete procedure gets only company and ID; paramCompID is reused from the
                ' check call with the same value.
                paramCompID.Value = gCompanyID
                paramSubCategoryId.Value = sSubCategoryID
                gf_ExecuteStoredProcedure(CommandType.StoredProcedure, strSPName, paramCompID, paramSubCategoryId)
            Else
                'error
                gclsError.gf_ErrorHandler("ErrorMessageDeleteSubCat", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, True)
                Exit Function
            End If

        Catch excep As Exception
            gclsError.gf_ErrorHandler(excep)
        End Try

    End Function

    'function save records
    Public Overloads Function gf_SaveRecord(ByRef inForm As M_SubCategory, ByRef sSubCategoryID As String) As Boolean

        ' Picks the insert or update procedure, or refuses the save, then passes the form's values
        ' as typed parameters; the result is True only when execution passes the write call, while
        ' an early exit or the Catch leaves the default False.
        Dim paramCompID As New SqlClient.SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
        Dim paramSCodeID As New SqlClient.SqlParameter("@SubCategoryID", SqlDbType.NVarChar, 20)
        Dim paramCatID As New SqlClient.SqlParameter("@CategoryID", SqlDbType.NVarChar, 20)
        Dim paramDes As New SqlClient.SqlParameter("@Description", SqlDbType.NVarChar, 100)
        Dim paramTypeOfFinancing As New SqlClient.SqlParameter("@TypeOfFinancingCode", SqlDbType.NVarChar, 20)
        Dim paramDepRTp As New SqlClient.SqlParameter("@DepreciationRatePercentage", SqlDbType.Float)
        Dim paramDepRTD As New SqlClient.SqlParameter("@DepreciationRateDenominator", SqlDbType.Float)
        Dim paramDepRTN As New SqlClient.SqlParameter("@DepreciationRateNumerator", SqlDbType.Float)
        Dim paramThresAmount As New SqlClient.SqlParameter("@ThresholdAmount", SqlDbType.Float)
        Dim paramUseThresAmount As New SqlClient.SqlParameter("@UseThreshold", SqlDbType.Bit)
        Dim paramRestrictCF As New SqlClient.SqlParameter("@RestrictCarryForward", SqlDbType.Bit)
        ''field name for checking
        Dim paramSubCategoryIDField As New SqlClient.SqlParameter("@SubCategoryID", SqlDbType.NVarChar, 20)
        Dim paramFnYear As New SqlClient.SqlParameter("@FiscalYear", SqlDbType.NVarChar, 20)

        Dim paramSubCatRetQAndQ As New SqlClient.SqlParameter("@SubCatRetQANDQ", SqlDbType.NVarChar, 20)
        Dim paramSubCatRetQAndQFromSubCat As New SqlClient.SqlParameter("@SubCatRetQANDQFromSubCat", SqlDbType.NVarChar, 20)
        Dim paramSubCatRetQAndQToSubCat As New SqlClient.SqlParameter("@SubCatRetQANDQToSubCat", SqlDbType.NVarChar, 20)
        Dim paramSubCatRetFinCreditor As New SqlClient.SqlParameter("@SubCatRetFinCreditor", SqlDbType.NVarChar, 20)
        Dim paramSubCatRetBalCharges As New SqlClient.SqlParameter("@SubCatRetBalCharges", SqlDbType.NVarChar, 20)
        Dim paramSubCatRetCADetails As New SqlClient.SqlParameter("@SubCatRetCADetails", SqlDbType.NVarChar, 20)
        Dim paramSubCatRetCAMain As New SqlClient.SqlParameter("@SubCatRetCAMain", SqlDbType.NVarChar, 20)
        Dim paramSubCatRetFinRepayment As New SqlClient.SqlParameter("@SubCatRetFinRepayment", SqlDbType.NVarChar, 20)

        ' Passed only when sSubCategoryID is empty, so that the insert procedure can report the ID
        ' it assigns.
        Dim paramSubCategoryIDRet As New SqlClient.SqlParameter("@SubCategoryIDRet", SqlDbType.NVarChar, 20)

        Dim strSPName As String

        Try

            ' call sp to check 
            strSPName = "Finproc_M_SelectExitSubCategory"
            ' For a new record the check still runs with an empty ID, but its result is read only
            ' in the edit branch below.
            paramCompID.Value = gCompanyID
            paramSubCategoryIDField.Value = sSubCategoryID
            paramFnYear.Value = gCurrentYear
            paramSubCatRet.Direction = ParameterDirection.Output
            paramSubCatRetQAndQ.Direction = ParameterDirection.Output
            paramSubCatRetQAndQFromSubCat.Direction = ParameterDirection.Output
            paramSubCatRetQAndQToSubCat.Direction = ParameterDirection.Output
            paramSubCatRetFinCreditor.Direction = ParameterDirection.Output
            paramSubCatRetBalCharges.Direction = ParameterDirection.Output
            paramSubCatRetCADetails.Direction = ParameterDirection.Output
            paramSubCatRetCAMain.Direction = ParameterDirection.Output
            paramSubCatRetFinRepayment.Direction = ParameterDirection.Output
            gf_ExecuteStoredProcedure(CommandType.StoredProcedure, strSPName, paramCompID _
                                                    , paramFnYear _
                                                        , paramSubCategoryIDField _
                                                        , paramSubCatRet _
                                                        , paramSubCatRetQAndQ _
                                                        , paramSubCatRetQAndQFromSubCat _
                                                        , paramSubCatRetQAndQToSubCat _
                                                        , paramSubCatRetFinCreditor _
                                                        , paramSubCatRetBalCharges _
                                                        , paramSubCatRetCADetails _
                                                        , paramSubCatRetCAMain _
                                                        , paramSubCatRetFinRepayment)
            'new record when no sub category id
            If sSubCategoryID = "" Then
                'SP to Save Record
                strSPName = "Finproc_M_SubCategoryInsert"
                ' Insert: the ID parameter is sent empty and the new ID is requested through
                ' paramSubCategoryIDRet.
                paramSubCategoryIDRet.Direction = ParameterDirection.Output
                paramSCodeID.Value = ""
            Else
                ' Keeping the financing type that gf_RetrieveRecord loaded allows the update
                ' whatever the check says; changing it is allowed only when the check reports zero
                ' or less. Example: a record loaded with type A and saved with A updates; saved
                ' with B while @SubCatRet is 2, it shows FinLeaseSubCatExist and returns False.
                If inForm.cmbTypeofFinancing.SelectedValue = TypeofFinancing Then
                    strSPName = "Finproc_M_SubCategoryUpdate"
                    paramSCodeID.Value = sSubCategoryID
                Else 'other categoty
                    ' Option Strict Off lets the output value, sent back as text, be compared with
                    ' the number 0 without an explicit conversion.
                    If paramSubCatRet.Value <= 0 Then
                        strSPName = "Finproc_M_SubCategoryUpdate"
                        paramSCodeID.Value = sSubCategoryID
                    Else
                        gclsError.gf_ErrorHandler("FinLeaseSubCatExist", _
                     MessageBoxButtons.OK, MessageBoxIcon.Exclamation, True)
                        ' Returns before any value parameter is filled, so nothing is written.
                        Exit Function
                    End If
                End If
            End If

            ' Text boxes go as strings into Float parameters and are converted when the command
            ' runs; if that conversion throws and the exception reaches this method, the Catch
            ' reports it and the result stays False.
            paramCompID.Value = gCompanyID
            paramDes.Value = inForm.txtItemDescription.Text
            paramCatID.Value = inForm.cmbMainCategory.SelectedValue
            paramTypeOfFinancing.Value = inForm.cmbTypeofFinancing.SelectedValue
            paramDepRTp.Value = inForm.txtDepreciationRate.Text
            paramDepRTD.Value = inForm.txtDenominator.Text
            paramDepRTN.Value = inForm.txtNumerator.Text
            paramThresAmount.Value = inForm.txtThresholdAmount.Text
            ' CheckState goes in as its enum number, Unchecked 0 and Checked 1, which the Bit
            ' parameter stores as false or true.
            paramUseThresAmount.Value = inForm.chkUseThreshold.CheckState
            paramRestrictCF.Value = inForm.chkRetrictCF.CheckState

            ' IIf evaluates both branches and hands the insert procedure the extra output
            ' parameter; for an update the last argument is Nothing instead.
            gf_ExecuteStoredProcedure(CommandType.StoredProcedure, strSPName, paramSCodeID, paramCompID, paramTypeOfFinancing _
                                   , paramDes, paramCatID, paramDepRTp, paramDepRTD, paramDepRTN, paramThresAmount, paramUseThresAmount, paramRestrictCF, IIf(sSubCategoryID = "", paramSubCategoryIDRet, Nothing))
            gf_SaveRecord = True

        Catch excep As Exception
            gclsError.gf_ErrorHandler(excep)
        End Try
    End Function

    'RETRIEVE: Retrieve Sub Category
    '   Read the record from database and display it on the form
    Public Overloads Function gf_RetrieveRecord(ByRef inForm As M_SubCategory, ByRef sSubCategoryID As String) As Boolean
        ' Loads one sub-category by ID and company into the edit controls and remembers its
        ' financing type for gf_SaveRecord; when no row matches, the form and TypeofFinancing are
        ' left unchanged.
        Dim rdsResultset As DataSet
        Dim strSelectSQL As String
        Try
            strSelectSQL = "SELECT * FROM M_SubCategory WHERE SubCategoryID= '" & pf_SqlText(sSubCategoryID) & "' AND CompanyID = '" & pf_SqlText(gCompanyID) & "'"
            rdsResultset = gf_ExecuteDataset(strSelectSQL)
            With rdsResultset
                If .Tables(0).Rows.Count > 0 Then
                    With .Tables(0).Rows(0)
                        inForm.txtItemDescription.Text = .Item("Description")
                        inForm.cmbTypeofFinancing.SelectedValue = .Item("TypeOfFinancingCode")
                        inForm.cmbMainCategory.SelectedValue = .Item("CategoryID")

                        ' This copy is what gf_SaveRecord compares the current selection against
                        ' to decide whether the financing type changed.
                        TypeofFinancing = .Item("TypeOfFinancingCode")
                        ' Chooses the depreciation mode from stored values: percentage mode when
                        ' the percentage is above zero, denominator mode when both denominator and
                        ' numerator are above zero, and percentage mode otherwise. Example:
                        ' percentage 0, denominator 1 and numerator 5 select denominator mode,
                        ' enabling only the denominator and numerator boxes.
                        If IsDBNumberNull(.Item("DepreciationRatePercentage")) > 0 Then
                            inForm.rbtnPercentage.Checked = True
                            inForm.rbtnDenominator.Checked = False
                            inForm.txtDepreciationRate.Enabled = True
                            inForm.txtDenominator.Enabled = False
                            inForm.txtNumerator.Enabled = False
                        ElseIf IsDBNumberNull(.Item("DepreciationRateDenominator")) > 0 And IsDBNumberNull(.Item("DepreciationRateNumerator")) > 0 Then
                            inForm.rbtnPercentage.Checked = False
                            inForm.rbtnDenominator.Checked = True
                            inForm.txtDepreciationRate.Enabled = False
                            inForm.txtDenominator.Enabled = True
                            inForm.txtNumerator.Enabled = True
                        Else
                            inForm.rbtnPercentage.Checked = True
                            inForm.rbtnDenominator.Checked = False
                            inForm.txtDepreciationRate.Enabled = True
                            inForm.txtDenominator.Enabled = False
                            inForm.txtNumerator.Enabled = False
                        End If
                        ' All three rate boxes are filled whatever the mode, so a disabled box can
                        ' still show a stored value.
                        inForm.txtDepreciationRate.Text = IsDBNumberNull(.Item("DepreciationRatePercentage"))
                        inForm.txtDenominator.Text = IsDBNumberNull(.Item("DepreciationRateDenominator"))
                        inForm.txtNumerator.Text = IsDBNumberNull(.Item("DepreciationRateNumerator"))
                        inForm.txtThresholdAmount.Text = IsDBNumberNull(.Item("ThresholdAmount"))
                        ' The checkboxes take the value IsDBNumberNull returns for the bit
                        ' columns, converted to Boolean under Option Strict Off.
                        inForm.chkUseThreshold.Checked = IsDBNumberNull(.Item("UseThreshold"))
                        inForm.chkRetrictCF.Checked = IsDBNumberNull(.Item("RestrictCarryForward"))
                    End With
                End If
            End With
        Catch excep As Exception
        gclsError.gf_ErrorHandler(excep)
        End Try
    End Function

    Public Overloads Function gf_Validate(ByRef inForm As M_SubCategory, ByVal sSubCategoryID As String) As Boolean
        ' Runs every check even after one fails, so each control in error gets its own mark at
        ' once; the result is True only if no check set it to False.
        Dim sSQL As String
        Dim rdsResultset As DataSet
        Try
            ' check for null value
            gf_Validate = True
            mdiMain.ErrorProvider.Clear()
            If inForm.txtItemDescription.Text = "" Then
                mdiMain.ErrorProvider.SetError(inForm.txtItemDescription, clsError.resourcesError.GetString("MainCategory"))
                gf_Validate = False
            End If
            If inForm.cmbTypeofFinancing.SelectedValue = "" Then
                mdiMain.ErrorProvider.SetError(inForm.cmbTypeofFinancing, clsError.resourcesError.GetString("SubCategoryType"))
                gf_Validate = False
            End If
            ' In denominator mode the denominator must be above zero and not larger than the
            ' numerator, and the numerator must be above zero. Example: denominator 4 and
            ' numerator 2 fail the first check; denominator 1 and numerator 5 pass all three. When
            ' two denominator checks fail, the later SetError replaces the earlier message on the
            ' same box.
            If inForm.rbtnDenominator.Checked = True Then
                'Change to IsDBNumberNull
                If IsDBNumberNull(inForm.txtDenominator.Text) > IsDBNumberNull(inForm.txtNumerator.Text) Then
                    mdiMain.ErrorProvider.SetError(inForm.txtDenominator, clsError.resourcesError.GetString("InvalidDepreciationRateDenominator"))
                    gf_Validate = False
                End If
                'Change to IsDBNumberNull
                If IsDBNumberNull(inForm.txtDenominator.Text) <= 0 Then
                    mdiMain.ErrorProvider.SetError(inForm.txtDenominator, clsError.resourcesError.GetString("DepreciationRateDenominator"))
                    gf_Validate = False
                End If
                ''Change to IsDBNumberNull
                If IsDBNumberNull(inForm.txtNumerator.Text) <= 0 Then
                    mdiMain.ErrorProvider.SetError(inForm.txtNumerator, clsError.resourcesError.GetString("DepreciationRateNumerator"))
                    gf_Validate = False
                End If
            End If
            'Change to IsDBNumberNull
            If inForm.rbtnPercentage.Checked = True Then
                ' Only the upper bound of 100 is checked for the percentage; zero passes.
                If IsDBNumberNull(inForm.txtDepreciationRate.Text) > 100 Then
                    mdiMain.ErrorProvider.SetError(inForm.txtDepreciationRate, clsError.resourcesError.GetString("DepreciationRatePercentage"))
                    gf_Validate = False
                End If
            End If

            ' A threshold below zero is rejected; one above zero needs at least one of the two
            ' checkboxes ticked; exactly zero needs neither. Example: threshold 500 with both
            ' boxes clear marks chkUseThreshold.
            If IsDBNumberNull(inForm.txtThresholdAmount.Text) < 0 Then
                mdiMain.ErrorProvider.SetError(inForm.txtThresholdAmount, clsError.resourcesError.GetString("InvalidThresholdAmount"))
                gf_Validate = False
            ElseIf IsDBNumberNull(inForm.txtThresholdAmount.Text) > 0 Then
                If inForm.chkUseThreshold.Checked = False And inForm.chkRetrictCF.Checked = False Then
                    mdiMain.ErrorProvider.SetError(inForm.chkUseThreshold, _
                                clsError.resourcesError.GetString("InvalidChk"))
                    gf_Validate = False
                End If
            End If
            ' VALIDATE: DUPLICATE RECORD
            '---------------------------------------
            'Check sSubCategoryID variable, 
            '   if empty then add new record
            '   else edit the record
            If sSubCategoryID = "" Then
                ' Add new cat combination
                sSQL = "SELECT * FROM M_SubCategory WHERE Description= '" & _
                pf_SqlText(inForm.txtItemDescription.Text) & "' AND CompanyID = '" & pf_SqlText(gCompanyID) & "' AND " & _
                " TypeOfFinancingCode='" & pf_SqlText(inForm.cmbTypeofFinancing.SelectedValue) & "'" & " AND CategoryID='" & pf_SqlText(inForm.cmbMainCategory.SelectedValue) & "'"
                ' For a new record, any row in the company with the same description, financing
                ' type and main category counts as a duplicate.
                rdsResultset = gf_ExecuteDataset(sSQL)
                If rdsResultset.Tables(0).Rows.Count > 0 Then
                    'Show error message and display to user
                    mdiMain.ErrorProvider.SetError(inForm.txtItemDescription, clsError.resourcesError.GetString("DuplicateName"))
                    gf_Validate = False
                End If
            Else
                'edit cat combination
                sSQL = "SELECT SubCategoryID FROM M_SubCategory WHERE Description= '" & _
                pf_SqlText(inForm.txtItemDescription.Text) & "' AND CompanyID = '" & pf_SqlText(gCompanyID) & "' AND " & _
                " TypeOfFinancingCode='" & pf_SqlText(inForm.cmbTypeofFinancing.SelectedValue) & "'" & " AND CategoryID='" & pf_SqlText(inForm.cmbMainCategory.SelectedValue) & "'"

                ' For an edit, a match is a duplicate only when it is another record, and only the
                ' first returned row is compared. Example: editing SC01 while the query returns
                ' SC07 marks the description.
                rdsResultset = gf_ExecuteDataset(sSQL)
                If rdsResultset.Tables(0).Rows.Count > 0 Then
                    If sSubCategoryID <> rdsResultset.Tables(0).Rows(0)("SubCategoryID") Then
                        'Show error message and display to user
                        mdiMain.ErrorProvider.SetError(inForm.txtItemDescription, clsError.resourcesError.GetString("DuplicateName"))
                        gf_Validate = False
                    End If
                End If
            End If
            gf_Validate = gf_Validate
        Catch excep As Exception
            ' This handler call passes False, unlike the others in the class, and the result is
            ' forced to False so a check that throws never reads as valid.
            gclsError.gf_ErrorHandler(excep, False)
            gf_Validate = False
        End Try
    End Function

    'SUB: Intialize Form 
    '   Intialize combobox and datagrid
    '-------------------------------------------------
    Public Function gf_IntializeFormMainCat(ByRef inForm As M_SubCategory, ByRef chkmaincat As Boolean) As Boolean
        ' Reloads only the grid, filtered by the filter combo's selected main category when
        ' chkmaincat is True and unfiltered otherwise; the unfiltered query is the same one
        ' gf_IntializeForm runs.
        Dim strSelectSQL As String
        Dim rdsResultset As DataSet
        Try
            ' call select info for the subcat
            If chkmaincat = True Then
                rdsResultset = gf_ExecuteDataset("Select M_MainCategory.Description,M_SubCategory.SubCategoryID,M_SubCategory.Description,M_SystemParameter.Description" _
                            & " From M_SubCategory" _
                            & " INNER JOIN M_MainCategory ON M_MainCategory.CategoryID=M_SubCategory.CategoryID" _
                            & " INNER JOIN M_SystemParameter ON M_SystemParameter.ParameterID=M_SubCategory.TypeOfFinancingCode" _
                            & " Where M_SubCategory.CompanyID = '" & pf_SqlText(gCompanyID) _
                & "' AND M_MainCategory.CompanyID ='" & pf_SqlText(gCompanyID) & "' " _
                                 & " AND M_SubCategory.CategoryID='" & pf_SqlText(inForm.cboMCat.SelectedValue) _
                           & "' ORDER BY M_MainCategory.Description")
            Else
                strSelectSQL = "Select M_MainCategory.Description,M_SubCategory.SubCategoryID,M_SubCategory.Description,M_SystemParameter.Description" _
                    & " From M_SubCategory" _
                    & " INNER JOIN M_MainCategory ON M_MainCategory.CategoryID=M_SubCategory.CategoryID" _
                    & " INNER JOIN M_SystemParameter ON M_SystemParameter.ParameterID=M_SubCategory.TypeOfFinancingCode" _
                    & " Where M_SubCategory.CompanyID = '" & pf_SqlText(gCompanyID) _
                & "' AND M_MainCategory.CompanyID ='" & pf_SqlText(gCompanyID) _
                               & "' ORDER BY M_MainCategory.Description"

                rdsResultset = gf_ExecuteDataset(strSelectSQL)
            End If
            ' The heading and hidden-column setup repeats gf_IntializeForm because a new
            ' DataSource regenerates the grid's columns by default; both places must change
            ' together.
            inForm.dgSubCategory.DataSource = rdsResultset.Tables(0)
            inForm.dgSubCategory.Refresh()
            inForm.dgSubCategory.Columns("Description").HeaderText = "Main Category"
            inForm.dgSubCategory.Columns("Description1").HeaderText = "Description"
            inForm.dgSubCategory.Columns("Description2").HeaderText = "Type Of Financing"

            inForm.dgSubCategory.Columns("SubCategoryID").Visible = False
        Catch excep As Exception
            gclsError.gf_ErrorHandler(excep)
        End Try
    End Function

    'FUNCTION: Double the quotes of a value used in a SQL statement
    Private Function pf_SqlText(ByVal value As Object) As String
        ' Convert.ToString turns Nothing into an empty string, and each single quote becomes two
        ' so the value stays inside the quoted SQL literal. Example: it's becomes it''s.
        Return Convert.ToString(value).Replace("'", "''")
    End Function

#End Region
End Class
